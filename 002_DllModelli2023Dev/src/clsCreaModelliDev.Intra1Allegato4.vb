' Fills the last page of a PDF form template with values from a string array, drawing each one as
' black text at a fixed position. The method gives up before opening anything when the element at
' index 17 is missing, then loads the template and creates a graphics object. It draws a header
' row and a grid of detail rows, moving one array index at a time. It then places the drawn text
' onto the page, saves the document and releases the document, graphics and font. Any runtime
' error goes to the shared GestioneERRORE handler, which decides whether drawing resumes at the
' next statement or stops.
Imports DevExpress.Pdf
Imports System.Drawing
Imports System.ComponentModel
Imports System.Windows.Forms
Imports MondoAbacoGestioneErrore

Partial Public Class clsCreaModelliDev

    ''' <summary>
    ''' Dato is read by position from index 1 to index 107, so it needs at least 108 elements, and
    ''' index 0 is never drawn. Indexes 1 to 16 fill the header row, 17 to 106 fill nine detail rows
    ''' of ten columns each, and 107 is the last single field. Adding, removing or reordering a
    ''' field shifts every later index, so the caller's array layout must change with it.
    ''' </summary>
    Public Sub CreaIntra1Allegato4(ByVal Dato() As String)
        'DEC
        'ALLEGATO 4 MODELLO INTRA-1 quater

        On Error GoTo ERRORE

        Dim doc As PdfDocumentProcessor
        Dim g As PdfGraphics
        Dim lp As IList(Of PdfPage)
        Dim page As PdfPage
        Dim brush As SolidBrush
        Dim f As Font
        Dim pOrigin As PointF
        Dim pConverted As PointF
        ' i is the running index into Dato and rises by one after each field, so the order of the
        ' drawing blocks below must match the order of the array.
        Dim i As Short


        ' coordY is the baseline shared by every field in the current row, and coordX is used only
        ' for the evenly spaced cells of the header row; both are measured before
        ' ConvertCoordinates is applied.
        Dim coordY As Short
        Dim coordX As Short


        ' Index 17 is the first cell of the first detail row. When it is empty the method returns
        ' before any PDF object is created, so nothing needs releasing on this path. This check
        ' also requires the array to reach index 17.
        If Dato(17) Is Nothing OrElse Len(Dato(17)) = 0 Then Exit Sub
        doc = New PdfDocumentProcessor()
        ' The template is loaded by a fixed file name from the folder in PathModelli; the file
        ' must exist there or the error handler runs.
        doc.LoadDocument(PathModelli & "\" & "Allegato 4 Mod. INTRA-1 Quater.pdf")
        ' Text drawn through g is only collected here. It reaches a page only when
        ' AddToPageForeground is called near the end.
        g = doc.CreateGraphics()
        lp = doc.Document.Pages
        ' Every field goes on the last page of the template, whatever the page count, and that
        ' page is also passed to every ConvertCoordinates call.
        page = lp(lp.Count - 1)
        ' Brushes.Black is a shared system brush, so it is not disposed; only doc, g and f are
        ' passed to RilasciaRisorse.
        brush = Brushes.Black
        ' Lucida Console is a fixed-width font, so each character takes the same width; the header
        ' cells spaced 13 or 15 units apart depend on that width to hold one character each.
        f = New Font("Lucida Console", 8, FontStyle.Regular)

        pOrigin = New PointF
        pConverted = New PointF


        ' Counting starts at 1, so Dato(0) is never read.
        i = 1

        ' First row, the header: five fields at separate X positions, then eleven narrow cells
        ' placed by coordX.
        coordY = 143
        pOrigin = New PointF(226, coordY)

        ' Each position is written in the template's own units and converted against the page with
        ' the same arguments 96, 96. Changing these arguments here would move this field out of
        ' line with all the others, so any change must be made on every call.
        pConverted = ConvertCoordinates(pOrigin, page, 96, 96)
        g.DrawString(Dato(i), f, brush, pConverted)
        i += 1

        pOrigin = New PointF(241, coordY)
        pConverted = ConvertCoordinates(pOrigin, page, 96, 96)
        g.DrawString(Dato(i), f, brush, pConverted)
        i += 1

        pOrigin = New PointF(336, coordY)
        pConverted = ConvertCoordinates(pOrigin, page, 96, 96)
        g.DrawString(Dato(i), f, brush, pConverted)
        i += 1

        pOrigin = New PointF(411, coordY)
        pConverted = ConvertCoordinates(pOrigin, page, 96, 96)
        g.DrawString(Dato(i), f, brush, pConverted)
        i += 1

        pOrigin = New PointF(423, coordY)
        pConverted = ConvertCoordinates(pOrigin, page, 96, 96)
        g.DrawString(Dato(i), f, brush, pConverted)
        i += 1

        ' From the sixth header field onward, X is no longer written out and advances from 532
        ' instead. The first two steps are 13 and the rest are 15, so the cells fall at 532, 545,
        ' 558, 573, 588 and so on up to 678 for index 16.
        coordX = 532
        pOrigin = New PointF(coordX, coordY)
        pConverted = ConvertCoordinates(pOrigin, page, 96, 96)
        g.DrawString(Dato(i), f, brush, pConverted)
        ' Moving a cell means changing this step, and that moves every cell to its right as well.
        coordX += 13
        i += 1

        pOrigin = New PointF(coordX, coordY)
        pConverted = ConvertCoordinates(pOrigin, page, 96, 96)
        g.DrawString(Dato(i), f, brush, pConverted)
        coordX += 13
        i += 1

        pOrigin = New PointF(coordX, coordY)
        pConverted = ConvertCoordinates(pOrigin, page, 96, 96)
        g.DrawString(Dato(i), f, brush, pConverted)
        ' From here to the end of the header the step is 15, which is wider than the first two
        ' steps of 13.
        coordX += 15
        i += 1

        pOrigin = New PointF(coordX, coordY)
        pConverted = ConvertCoordinates(pOrigin, page, 96, 96)
        g.DrawString(Dato(i), f, brush, pConverted)
        coordX += 15
        i += 1

        pOrigin = New PointF(coordX, coordY)
        pConverted = ConvertCoordinates(pOrigin, page, 96, 96)
        g.DrawString(Dato(i), f, brush, pConverted)
        coordX += 15
        i += 1

        pOrigin = New PointF(coordX, coordY)
        pConverted = ConvertCoordinates(pOrigin, page, 96, 96)
        g.DrawString(Dato(i), f, brush, pConverted)
        coordX += 15
        i += 1

        pOrigin = New PointF(coordX, coordY)
        pConverted = ConvertCoordinates(pOrigin, page, 96, 96)
        g.DrawString(Dato(i), f, brush, pConverted)
        coordX += 15
        i += 1

        pOrigin = New PointF(coordX, coordY)
        pConverted = ConvertCoordinates(pOrigin, page, 96, 96)
        g.DrawString(Dato(i), f, brush, pConverted)
        coordX += 15
        i += 1

        pOrigin = New PointF(coordX, coordY)
        pConverted = ConvertCoordinates(pOrigin, page, 96, 96)
        g.DrawString(Dato(i), f, brush, pConverted)
        coordX += 15
        i += 1

        pOrigin = New PointF(coordX, coordY)
        pConverted = ConvertCoordinates(pOrigin, page, 96, 96)
        g.DrawString(Dato(i), f, brush, pConverted)
        coordX += 15
        i += 1

        pOrigin = New PointF(coordX, coordY)
        pConverted = ConvertCoordinates(pOrigin, page, 96, 96)
        g.DrawString(Dato(i), f, brush, pConverted)
        ' The last header cell, index 16, does not advance coordX; the detail rows set their own X
        ' values.
        i += 1

        ' The detail grid starts here. Each row has ten columns at X = 39, 77, 107, 222, 343, 410,
        ' 493, 578, 675 and 744, filled with consecutive indexes. This first row takes indexes 17
        ' to 26.
        coordY = 255
        pOrigin = New PointF(39, coordY)
        pConverted = ConvertCoordinates(pOrigin, page, 96, 96)
        g.DrawString(Dato(i), f, brush, pConverted)
        i += 1

        pOrigin = New PointF(77, coordY)
        pConverted = ConvertCoordinates(pOrigin, page, 96, 96)
        g.DrawString(Dato(i), f, brush, pConverted)
        i += 1

        pOrigin = New PointF(107, coordY)
        pConverted = ConvertCoordinates(pOrigin, page, 96, 96)
        g.DrawString(Dato(i), f, brush, pConverted)
        i += 1

        pOrigin = New PointF(222, coordY)
        pConverted = ConvertCoordinates(pOrigin, page, 96, 96)
        g.DrawString(Dato(i), f, brush, pConverted)
        i += 1

        pOrigin = New PointF(343, coordY)
        pConverted = ConvertCoordinates(pOrigin, page, 96, 96)
        g.DrawString(Dato(i), f, brush, pConverted)
        i += 1

        pOrigin = New PointF(410, coordY)
        pConverted = ConvertCoordinates(pOrigin, page, 96, 96)
        g.DrawString(Dato(i), f, brush, pConverted)
        i += 1

        pOrigin = New PointF(493, coordY)
        pConverted = ConvertCoordinates(pOrigin, page, 96, 96)
        g.DrawString(Dato(i), f, brush, pConverted)
        i += 1

        pOrigin = New PointF(578, coordY)
        pConverted = ConvertCoordinates(pOrigin, page, 96, 96)
        g.DrawString(Dato(i), f, brush, pConverted)
        i += 1

        pOrigin = New PointF(675, coordY)
        pConverted = ConvertCoordinates(pOrigin, page, 96, 96)
        g.DrawString(Dato(i), f, brush, pConverted)
        i += 1

        pOrigin = New PointF(744, coordY)
        pConverted = ConvertCoordinates(pOrigin, page, 96, 96)
        g.DrawString(Dato(i), f, brush, pConverted)
        i += 1

        ' The gap between rows is not constant: two steps of 21, then two of 23, then steps of 25.
        ' This places the rows at Y = 255, 276, 297, 320, 343, 368, 393, 418 and 443.
        coordY += 21

        pOrigin = New PointF(39, coordY)
        pConverted = ConvertCoordinates(pOrigin, page, 96, 96)
        g.DrawString(Dato(i), f, brush, pConverted)
        i += 1

        pOrigin = New PointF(77, coordY)
        pConverted = ConvertCoordinates(pOrigin, page, 96, 96)
        g.DrawString(Dato(i), f, brush, pConverted)
        i += 1

        pOrigin = New PointF(107, coordY)
        pConverted = ConvertCoordinates(pOrigin, page, 96, 96)
        g.DrawString(Dato(i), f, brush, pConverted)
        i += 1

        pOrigin = New PointF(222, coordY)
        pConverted = ConvertCoordinates(pOrigin, page, 96, 96)
        g.DrawString(Dato(i), f, brush, pConverted)
        i += 1

        pOrigin = New PointF(343, coordY)
        pConverted = ConvertCoordinates(pOrigin, page, 96, 96)
        g.DrawString(Dato(i), f, brush, pConverted)
        i += 1

        pOrigin = New PointF(410, coordY)
        pConverted = ConvertCoordinates(pOrigin, page, 96, 96)
        g.DrawString(Dato(i), f, brush, pConverted)
        i += 1

        pOrigin = New PointF(493, coordY)
        pConverted = ConvertCoordinates(pOrigin, page, 96, 96)
        g.DrawString(Dato(i), f, brush, pConverted)
        i += 1

        pOrigin = New PointF(578, coordY)
        pConverted = ConvertCoordinates(pOrigin, page, 96, 96)
        g.DrawString(Dato(i), f, brush, pConverted)
        i += 1

        pOrigin = New PointF(675, coordY)
        pConverted = ConvertCoordinates(pOrigin, page, 96, 96)
        g.DrawString(Dato(i), f, brush, pConverted)
        i += 1

        pOrigin = New PointF(744, coordY)
        pConverted = ConvertCoordinates(pOrigin, page, 96, 96)
        g.DrawString(Dato(i), f, brush, pConverted)
        i += 1

        coordY += 21

        pOrigin = New PointF(39, coordY)
        pConverted = ConvertCoordinates(pOrigin, page, 96, 96)
        g.DrawString(Dato(i), f, brush, pConverted)
        i += 1

        pOrigin = New PointF(77, coordY)
        pConverted = ConvertCoordinates(pOrigin, page, 96, 96)
        g.DrawString(Dato(i), f, brush, pConverted)
        i += 1

        pOrigin = New PointF(107, coordY)
        pConverted = ConvertCoordinates(pOrigin, page, 96, 96)
        g.DrawString(Dato(i), f, brush, pConverted)
        i += 1

        pOrigin = New PointF(222, coordY)
        pConverted = ConvertCoordinates(pOrigin, page, 96, 96)
        g.DrawString(Dato(i), f, brush, pConverted)
        i += 1

        pOrigin = New PointF(343, coordY)
        pConverted = ConvertCoordinates(pOrigin, page, 96, 96)
        g.DrawString(Dato(i), f, brush, pConverted)
        i += 1

        pOrigin = New PointF(410, coordY)
        pConverted = ConvertCoordinates(pOrigin, page, 96, 96)
        g.DrawString(Dato(i), f, brush, pConverted)
        i += 1

        pOrigin = New PointF(493, coordY)
        pConverted = ConvertCoordinates(pOrigin, page, 96, 96)
        g.DrawString(Dato(i), f, brush, pConverted)
        i += 1

        pOrigin = New PointF(578, coordY)
        pConverted = ConvertCoordinates(pOrigin, page, 96, 96)
        g.DrawString(Dato(i), f, brush, pConverted)
        i += 1

        pOrigin = New PointF(675, coordY)
        pConverted = ConvertCoordinates(pOrigin, page, 96, 96)
        g.DrawString(Dato(i), f, brush, pConverted)
        i += 1

        pOrigin = New PointF(744, coordY)
        pConverted = ConvertCoordinates(pOrigin, page, 96, 96)
        g.DrawString(Dato(i), f, brush, pConverted)
        i += 1

        ' The gap grows to 23 here, giving this row a Y of 320 and the next one 343.
        coordY += 23
        pOrigin = New PointF(39, coordY)
        pConverted = ConvertCoordinates(pOrigin, page, 96, 96)
        g.DrawString(Dato(i), f, brush, pConverted)
        i += 1

        pOrigin = New PointF(77, coordY)
        pConverted = ConvertCoordinates(pOrigin, page, 96, 96)
        g.DrawString(Dato(i), f, brush, pConverted)
        i += 1

        pOrigin = New PointF(107, coordY)
        pConverted = ConvertCoordinates(pOrigin, page, 96, 96)
        g.DrawString(Dato(i), f, brush, pConverted)
        i += 1

        pOrigin = New PointF(222, coordY)
        pConverted = ConvertCoordinates(pOrigin, page, 96, 96)
        g.DrawString(Dato(i), f, brush, pConverted)
        i += 1

        pOrigin = New PointF(343, coordY)
        pConverted = ConvertCoordinates(pOrigin, page, 96, 96)
        g.DrawString(Dato(i), f, brush, pConverted)
        i += 1

        pOrigin = New PointF(410, coordY)
        pConverted = ConvertCoordinates(pOrigin, page, 96, 96)
        g.DrawString(Dato(i), f, brush, pConverted)
        i += 1

        pOrigin = New PointF(493, coordY)
        pConverted = ConvertCoordinates(pOrigin, page, 96, 96)
        g.DrawString(Dato(i), f, brush, pConverted)
        i += 1

        pOrigin = New PointF(578, coordY)
        pConverted = ConvertCoordinates(pOrigin, page, 96, 96)
        g.DrawString(Dato(i), f, brush, pConverted)
        i += 1

        pOrigin = New PointF(675, coordY)
        pConverted = ConvertCoordinates(pOrigin, page, 96, 96)
        g.DrawString(Dato(i), f, brush, pConverted)
        i += 1

        pOrigin = New PointF(744, coordY)
        pConverted = ConvertCoordinates(pOrigin, page, 96, 96)
        g.DrawString(Dato(i), f, brush, pConverted)
        i += 1

        coordY += 23
        pOrigin = New PointF(39, coordY)
        pConverted = ConvertCoordinates(pOrigin, page, 96, 96)
        g.DrawString(Dato(i), f, brush, pConverted)
        i += 1

        pOrigin = New PointF(77, coordY)
        pConverted = ConvertCoordinates(pOrigin, page, 96, 96)
        g.DrawString(Dato(i), f, brush, pConverted)
        i += 1

        pOrigin = New PointF(107, coordY)
        pConverted = ConvertCoordinates(pOrigin, page, 96, 96)
        g.DrawString(Dato(i), f, brush, pConverted)
        i += 1

        pOrigin = New PointF(222, coordY)
        pConverted = ConvertCoordinates(pOrigin, page, 96, 96)
        g.DrawString(Dato(i), f, brush, pConverted)
        i += 1

        pOrigin = New PointF(343, coordY)
        pConverted = ConvertCoordinates(pOrigin, page, 96, 96)
        g.DrawString(Dato(i), f, brush, pConverted)
        i += 1

        pOrigin = New PointF(410, coordY)
        pConverted = ConvertCoordinates(pOrigin, page, 96, 96)
        g.DrawString(Dato(i), f, brush, pConverted)
        i += 1

        pOrigin = New PointF(493, coordY)
        pConverted = ConvertCoordinates(pOrigin, page, 96, 96)
        g.DrawString(Dato(i), f, brush, pConverted)
        i += 1

        pOrigin = New PointF(578, coordY)
        pConverted = ConvertCoordinates(pOrigin, page, 96, 96)
        g.DrawString(Dato(i), f, brush, pConverted)
        i += 1

        pOrigin = New PointF(675, coordY)
        pConverted = ConvertCoordinates(pOrigin, page, 96, 96)
        g.DrawString(Dato(i), f, brush, pConverted)
        i += 1

        pOrigin = New PointF(744, coordY)
        pConverted = ConvertCoordinates(pOrigin, page, 96, 96)
        g.DrawString(Dato(i), f, brush, pConverted)
        i += 1

        ' From this row on, each gap is 25. This row sits at Y 368 and takes indexes 67 to 76.
        coordY += 25
        pOrigin = New PointF(39, coordY)
        pConverted = ConvertCoordinates(pOrigin, page, 96, 96)
        g.DrawString(Dato(i), f, brush, pConverted)
        i += 1

        pOrigin = New PointF(77, coordY)
        pConverted = ConvertCoordinates(pOrigin, page, 96, 96)
        g.DrawString(Dato(i), f, brush, pConverted)
        i += 1

        pOrigin = New PointF(107, coordY)
        pConverted = ConvertCoordinates(pOrigin, page, 96, 96)
        g.DrawString(Dato(i), f, brush, pConverted)
        i += 1

        pOrigin = New PointF(222, coordY)
        pConverted = ConvertCoordinates(pOrigin, page, 96, 96)
        g.DrawString(Dato(i), f, brush, pConverted)
        i += 1

        pOrigin = New PointF(343, coordY)
        pConverted = ConvertCoordinates(pOrigin, page, 96, 96)
        g.DrawString(Dato(i), f, brush, pConverted)
        i += 1

        pOrigin = New PointF(410, coordY)
        pConverted = ConvertCoordinates(pOrigin, page, 96, 96)
        g.DrawString(Dato(i), f, brush, pConverted)
        i += 1

        pOrigin = New PointF(493, coordY)
        pConverted = ConvertCoordinates(pOrigin, page, 96, 96)
        g.DrawString(Dato(i), f, brush, pConverted)
        i += 1

        pOrigin = New PointF(578, coordY)
        pConverted = ConvertCoordinates(pOrigin, page, 96, 96)
        g.DrawString(Dato(i), f, brush, pConverted)
        i += 1

        pOrigin = New PointF(675, coordY)
        pConverted = ConvertCoordinates(pOrigin, page, 96, 96)
        g.DrawString(Dato(i), f, brush, pConverted)
        i += 1

        pOrigin = New PointF(744, coordY)
        pConverted = ConvertCoordinates(pOrigin, page, 96, 96)
        g.DrawString(Dato(i), f, brush, pConverted)
        i += 1

        coordY += 25
        pOrigin = New PointF(39, coordY)
        pConverted = ConvertCoordinates(pOrigin, page, 96, 96)
        g.DrawString(Dato(i), f, brush, pConverted)
        i += 1

        pOrigin = New PointF(77, coordY)
        pConverted = ConvertCoordinates(pOrigin, page, 96, 96)
        g.DrawString(Dato(i), f, brush, pConverted)
        i += 1

        pOrigin = New PointF(107, coordY)
        pConverted = ConvertCoordinates(pOrigin, page, 96, 96)
        g.DrawString(Dato(i), f, brush, pConverted)
        i += 1

        pOrigin = New PointF(222, coordY)
        pConverted = ConvertCoordinates(pOrigin, page, 96, 96)
        g.DrawString(Dato(i), f, brush, pConverted)
        i += 1


        ' This is the eighth detail row, at Y 418, covering indexes 87 to 96; this cell is index
        ' 90.
        pOrigin = New PointF(343, coordY)
        pConverted = ConvertCoordinates(pOrigin, page, 96, 96)
        g.DrawString(Dato(i), f, brush, pConverted)
        i += 1

        pOrigin = New PointF(410, coordY)
        pConverted = ConvertCoordinates(pOrigin, page, 96, 96)
        g.DrawString(Dato(i), f, brush, pConverted)
        i += 1

        pOrigin = New PointF(493, coordY)
        pConverted = ConvertCoordinates(pOrigin, page, 96, 96)
        g.DrawString(Dato(i), f, brush, pConverted)
        i += 1

        pOrigin = New PointF(578, coordY)
        pConverted = ConvertCoordinates(pOrigin, page, 96, 96)
        g.DrawString(Dato(i), f, brush, pConverted)
        i += 1

        pOrigin = New PointF(675, coordY)
        pConverted = ConvertCoordinates(pOrigin, page, 96, 96)
        g.DrawString(Dato(i), f, brush, pConverted)
        i += 1

        pOrigin = New PointF(744, coordY)
        pConverted = ConvertCoordinates(pOrigin, page, 96, 96)
        g.DrawString(Dato(i), f, brush, pConverted)
        i += 1

        ' The ninth and last full detail row, at Y 443, takes indexes 97 to 106.
        coordY += 25
        pOrigin = New PointF(39, coordY)
        pConverted = ConvertCoordinates(pOrigin, page, 96, 96)
        g.DrawString(Dato(i), f, brush, pConverted)
        i += 1

        pOrigin = New PointF(77, coordY)
        pConverted = ConvertCoordinates(pOrigin, page, 96, 96)
        g.DrawString(Dato(i), f, brush, pConverted)
        i += 1

        pOrigin = New PointF(107, coordY)
        pConverted = ConvertCoordinates(pOrigin, page, 96, 96)
        g.DrawString(Dato(i), f, brush, pConverted)
        i += 1

        pOrigin = New PointF(222, coordY)
        pConverted = ConvertCoordinates(pOrigin, page, 96, 96)
        g.DrawString(Dato(i), f, brush, pConverted)
        i += 1

        pOrigin = New PointF(343, coordY)
        pConverted = ConvertCoordinates(pOrigin, page, 96, 96)
        g.DrawString(Dato(i), f, brush, pConverted)
        i += 1

        pOrigin = New PointF(410, coordY)
        pConverted = ConvertCoordinates(pOrigin, page, 96, 96)
        g.DrawString(Dato(i), f, brush, pConverted)
        i += 1

        pOrigin = New PointF(493, coordY)
        pConverted = ConvertCoordinates(pOrigin, page, 96, 96)
        g.DrawString(Dato(i), f, brush, pConverted)
        i += 1

        pOrigin = New PointF(578, coordY)
        pConverted = ConvertCoordinates(pOrigin, page, 96, 96)
        g.DrawString(Dato(i), f, brush, pConverted)
        i += 1

        pOrigin = New PointF(675, coordY)
        pConverted = ConvertCoordinates(pOrigin, page, 96, 96)
        g.DrawString(Dato(i), f, brush, pConverted)
        i += 1

        pOrigin = New PointF(744, coordY)
        pConverted = ConvertCoordinates(pOrigin, page, 96, 96)
        g.DrawString(Dato(i), f, brush, pConverted)
        i += 1

        coordY += 25
        pOrigin = New PointF(39, coordY)
        pConverted = ConvertCoordinates(pOrigin, page, 96, 96)
        g.DrawString(Dato(i), f, brush, pConverted)
        i += 1

        pOrigin = New PointF(77, coordY)
        pConverted = ConvertCoordinates(pOrigin, page, 96, 96)
        g.DrawString(Dato(i), f, brush, pConverted)
        i += 1

        pOrigin = New PointF(107, coordY)
        pConverted = ConvertCoordinates(pOrigin, page, 96, 96)
        g.DrawString(Dato(i), f, brush, pConverted)
        i += 1

        pOrigin = New PointF(222, coordY)
        pConverted = ConvertCoordinates(pOrigin, page, 96, 96)
        g.DrawString(Dato(i), f, brush, pConverted)
        i += 1

        pOrigin = New PointF(343, coordY)
        pConverted = ConvertCoordinates(pOrigin, page, 96, 96)
        g.DrawString(Dato(i), f, brush, pConverted)
        i += 1

        pOrigin = New PointF(410, coordY)
        pConverted = ConvertCoordinates(pOrigin, page, 96, 96)
        g.DrawString(Dato(i), f, brush, pConverted)
        i += 1

        pOrigin = New PointF(493, coordY)
        pConverted = ConvertCoordinates(pOrigin, page, 96, 96)
        g.DrawString(Dato(i), f, brush, pConverted)
        i += 1

        pOrigin = New PointF(578, coordY)
        pConverted = ConvertCoordinates(pOrigin, page, 96, 96)
        g.DrawString(Dato(i), f, brush, pConverted)
        i += 1

        pOrigin = New PointF(675, coordY)
        pConverted = ConvertCoordinates(pOrigin, page, 96, 96)
        g.DrawString(Dato(i), f, brush, pConverted)
        i += 1

        pOrigin = New PointF(744, coordY)
        pConverted = ConvertCoordinates(pOrigin, page, 96, 96)
        g.DrawString(Dato(i), f, brush, pConverted)
        i += 1

        ' One last field, index 107, goes 25 units below the ninth row at Y 468, in the fourth
        ' column's X position of 222.
        coordY += 25
        pOrigin = New PointF(222, coordY)
        pConverted = ConvertCoordinates(pOrigin, page, 96, 96)
        ' i is not increased after this call, so 107 is the highest index the method reads.
        g.DrawString(Dato(i), f, brush, pConverted)

        ' This call writes everything collected in g onto the page. It must come after the last
        ' DrawString and before saving, or the saved file would not contain the text.
        g.AddToPageForeground(page)

        ' SalvaFile receives the processor with the page already filled; the method does not
        ' choose the output path here.
        SalvaFile(doc)

        ' The document, graphics and font created above are handed to RilasciaRisorse once the
        ' save is done. Exit Sub follows so that the normal path does not fall into the error
        ' block.
        RilasciaRisorse(doc, g, f)

        Exit Sub
ERRORE:
        ' When GestioneERRORE returns anything other than "N", execution resumes after the failing
        ' statement, and the remaining fields are still drawn and saved. Only an "N" answer
        ' reaches the cleanup lines below.
        If GestioneERRORE(Err.Number, Err.Description, "DLLStampaModello - CreaIntra1Allegato4", False) <> "N" Then Resume Next
        ' The cursor is reset to the default after an error the handler does not allow to resume.
        Cursor.Current = Cursors.Default
        ' The same release runs on the error path. An error can occur before doc, g or f are
        ' assigned, so some of these arguments may still be Nothing when passed.
        RilasciaRisorse(doc, g, f)
    End Sub


End Class
