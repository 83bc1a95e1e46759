Imports DevExpress.Pdf

Partial Public Class clsCreaModelliDev
  ''' <summary>
  ''' Fills the last page of the INTRA-2 annex template from Dato. Dato must reach index 113: 15
  ''' header values (1 to 15), eight detail rows of 12 values (16 to 111) and two closing values
  ''' (112 and 113). An index past the end of the array raises an error, which goes to the handler
  ''' below.
  ''' </summary>
  Public Sub CreaIntra2Allegato3(ByVal Dato() As String)
    On Error GoTo Err_Report

    ' The method prints nothing and saves nothing when Dato(17), where IniziaStampa puts the
    ' first row's progressive, is Nothing or empty, as every other detail page checks.
    If Dato(17) Is Nothing Then Exit Sub
    ' Len returns 0 for Nothing as well, so this test also covers the case above. Either exit
    ' happens before the template is loaded, which means no document is opened, nothing is drawn
    ' and SalvaFile is never reached.
    If Len(Dato(17)) = 0 Then Exit Sub

    ' nY is the y of the line being drawn. It is set to 139 for the header and 247 for the first
    ' detail row, then grows by 21 or 22 after each row. The closing line ends at 419.
    Dim nY As Short
    ' nX is used only for the stepped run of header boxes. It starts at 523 and grows after each
    ' draw, ending at 659 (645 + 14) for Dato(16).
    Dim nX As Short
    ' oPdf holds the loaded template and every drawn field. SalvaFile receives it on the success
    ' path. Both the success path and the "N" path of the handler reach Fine, where it goes to
    ' RilasciaRisorse.
    Dim oPdf As New PdfDocumentProcessor
    ' One PdfGraphics collects the text for the whole page. The same object is passed to
    ' AddToPageForeground and then to RilasciaRisorse at Fine.
    Dim oGraphics As PdfGraphics
    Dim oPagina As PdfPage
    ' The variable is typed SolidBrush but receives Brushes.Black. It is not among the objects
    ' handed to RilasciaRisorse, which gets only oPdf, oGraphics and oFont.
    Dim oBrush As System.Drawing.SolidBrush
    Dim oFont As System.Drawing.Font
    ' pPunto is a position in the layout units shared by every field. It is rebuilt before each
    ' draw, and only the value passed to ConvertCoordinates matters.
    Dim pPunto As New System.Drawing.PointF
    ' pPuntoPdf receives the ConvertCoordinates result for the current field. It is overwritten
    ' before every DrawString, so no value carries over between fields.
    Dim pPuntoPdf As New System.Drawing.PointF
    ' lRiga is the read cursor into Dato. Each block reads Dato(lRiga) and then adds 1, so its
    ' value at any draw equals the number of fields already drawn plus one.
    Dim lRiga As Short

    ' The template is read from PathModelli under a fixed file name. If the file cannot be loaded,
    ' the error handler decides whether the method stops.
    oPdf.LoadDocument(PathModelli & "\" & "Allegato 8 Mod. INTRA-2 Ter" & ".pdf")

    ' The graphics object is created from the processor after the template has loaded. The page it
    ' will be added to is chosen on the next lines.
    oGraphics = oPdf.CreateGraphics
    With oPdf.Document.Pages
      ' Only the template's last page receives text. A template with no pages makes the index -1,
      ' and control goes to the error handler.
      oPagina = .Item(.Count - 1)
    End With

    ' Brushes.Black is a shared System.Drawing brush. Every field is drawn with this one brush, in
    ' black.
    oBrush = Brushes.Black
    ' Lucida Console is monospaced, so every character of a value advances by the same width at 8
    ' points.
    oFont = New System.Drawing.Font("Lucida Console", 8, FontStyle.Regular)

    ' Values are read strictly in drawing order, starting at index 1, so Dato(0) is never printed.
    ' Moving, adding or removing a block shifts the index of every later field, so the caller must
    ' fill Dato in exactly this sequence.
    lRiga = 1

    ' The first header line holds Dato(1) to Dato(5), at x 231, 250, 339, 410 and 424.
    nY = 139

    pPunto = New PointF(231, nY)
    ' Every position in this method goes to ConvertCoordinates with the same 96, 96 pair, so all x
    ' and y values here are in one unit system. A new field must use the same pair to line up with
    ' the others.
    pPuntoPdf = ConvertCoordinates(pPunto, oPagina, 96, 96)
    ' lRiga is 1 here, so the first value drawn is Dato(1), at (231, 139) before conversion.
    oGraphics.DrawString(Dato(lRiga), oFont, oBrush, pPuntoPdf)
    lRiga += 1

    pPunto = New PointF(250, nY)
    pPuntoPdf = ConvertCoordinates(pPunto, oPagina, 96, 96)
    oGraphics.DrawString(Dato(lRiga), oFont, oBrush, pPuntoPdf)
    lRiga += 1

    ' The five opening header positions are fixed literals rather than steps from nX. Moving one
    ' of them does not shift the others.
    pPunto = New PointF(339, nY)
    pPuntoPdf = ConvertCoordinates(pPunto, oPagina, 96, 96)
    oGraphics.DrawString(Dato(lRiga), oFont, oBrush, pPuntoPdf)
    lRiga += 1

    ' The x 410 and x 424 positions are only 14 units apart, the narrowest gap among the first
    ' five header fields.
    pPunto = New PointF(410, nY)
    pPuntoPdf = ConvertCoordinates(pPunto, oPagina, 96, 96)
    oGraphics.DrawString(Dato(lRiga), oFont, oBrush, pPuntoPdf)
    lRiga += 1

    pPunto = New PointF(424, nY)
    pPuntoPdf = ConvertCoordinates(pPunto, oPagina, 96, 96)
    oGraphics.DrawString(Dato(lRiga), oFont, oBrush, pPuntoPdf)
    lRiga += 1

    ' These ten values, Dato(6) to Dato(15), share y 139 but use uneven steps, giving x 523, 534,
    ' 546, 562, 577, 592, 606, 620, 633 and 645. Changing one step moves every later field on this
    ' line.
    nX = 523
    ' Dato(6) is drawn at the starting value 523. Each later position in this run comes from the
    ' step added after the previous draw.
    pPunto = New PointF(nX, nY)
    pPuntoPdf = ConvertCoordinates(pPunto, oPagina, 96, 96)
    oGraphics.DrawString(Dato(lRiga), oFont, oBrush, pPuntoPdf)
    ' The step is added after the draw, so it places the next field rather than this one. Here 523
    ' + 11 puts Dato(7) at 534.
    nX = nX + 11
    lRiga += 1

    pPunto = New PointF(nX, nY)
    pPuntoPdf = ConvertCoordinates(pPunto, oPagina, 96, 96)
    oGraphics.DrawString(Dato(lRiga), oFont, oBrush, pPuntoPdf)
    nX = nX + 12
    lRiga += 1

    pPunto = New PointF(nX, nY)
    pPuntoPdf = ConvertCoordinates(pPunto, oPagina, 96, 96)
    oGraphics.DrawString(Dato(lRiga), oFont, oBrush, pPuntoPdf)
    ' The +16 is the widest step in the run and takes Dato(9) from 546 to 562. Editing it moves
    ' Dato(9) through Dato(16) together.
    nX = nX + 16
    lRiga += 1

    pPunto = New PointF(nX, nY)
    pPuntoPdf = ConvertCoordinates(pPunto, oPagina, 96, 96)
    oGraphics.DrawString(Dato(lRiga), oFont, oBrush, pPuntoPdf)
    nX = nX + 15
    lRiga += 1

    pPunto = New PointF(nX, nY)
    pPuntoPdf = ConvertCoordinates(pPunto, oPagina, 96, 96)
    oGraphics.DrawString(Dato(lRiga), oFont, oBrush, pPuntoPdf)
    nX = nX + 15
    lRiga += 1

    pPunto = New PointF(nX, nY)
    pPuntoPdf = ConvertCoordinates(pPunto, oPagina, 96, 96)
    oGraphics.DrawString(Dato(lRiga), oFont, oBrush, pPuntoPdf)
    nX = nX + 14
    lRiga += 1

    pPunto = New PointF(nX, nY)
    pPuntoPdf = ConvertCoordinates(pPunto, oPagina, 96, 96)
    oGraphics.DrawString(Dato(lRiga), oFont, oBrush, pPuntoPdf)
    nX = nX + 14
    lRiga += 1

    pPunto = New PointF(nX, nY)
    pPuntoPdf = ConvertCoordinates(pPunto, oPagina, 96, 96)
    oGraphics.DrawString(Dato(lRiga), oFont, oBrush, pPuntoPdf)
    nX = nX + 13
    lRiga += 1

    pPunto = New PointF(nX, nY)
    pPuntoPdf = ConvertCoordinates(pPunto, oPagina, 96, 96)
    oGraphics.DrawString(Dato(lRiga), oFont, oBrush, pPuntoPdf)
    nX = nX + 12
    lRiga += 1

    pPunto = New PointF(nX, nY)
    pPuntoPdf = ConvertCoordinates(pPunto, oPagina, 96, 96)
    oGraphics.DrawString(Dato(lRiga), oFont, oBrush, pPuntoPdf)
    ' This last step, 645 + 14, sets x 659 for the value drawn next. That is the only header
    ' position beyond 645.
    nX = nX + 14
    lRiga += 1

    ' The eleventh VAT digit, Dato(16), as IniziaStampa fills it.
    pPunto = New PointF(nX, nY)
    pPuntoPdf = ConvertCoordinates(pPunto, oPagina, 96, 96)
    ' Dato(16) is drawn at (659, 139). Afterwards lRiga becomes 17, so the first detail cell reads
    ' the same index tested on entry.
    oGraphics.DrawString(Dato(lRiga), oFont, oBrush, pPuntoPdf)
    lRiga += 1

    ' Detail rows start here. Every row uses the same twelve x positions, from 40 to 730. The cell
    ' at row r, column c reads Dato(17 + (r - 1) * 12 + (c - 1)).
    nY = 247

    ' Row 1 starts at (40, 247) with lRiga 17. This draws Dato(17), the value whose emptiness
    ' decides whether the method runs at all.
    pPunto = New PointF(40, nY)
    pPuntoPdf = ConvertCoordinates(pPunto, oPagina, 96, 96)
    oGraphics.DrawString(Dato(lRiga), oFont, oBrush, pPuntoPdf)
    lRiga += 1

    pPunto = New PointF(80, nY)
    pPuntoPdf = ConvertCoordinates(pPunto, oPagina, 96, 96)
    oGraphics.DrawString(Dato(lRiga), oFont, oBrush, pPuntoPdf)
    lRiga += 1

    pPunto = New PointF(129, nY)
    pPuntoPdf = ConvertCoordinates(pPunto, oPagina, 96, 96)
    oGraphics.DrawString(Dato(lRiga), oFont, oBrush, pPuntoPdf)
    lRiga += 1

    pPunto = New PointF(172, nY)
    pPuntoPdf = ConvertCoordinates(pPunto, oPagina, 96, 96)
    oGraphics.DrawString(Dato(lRiga), oFont, oBrush, pPuntoPdf)
    lRiga += 1

    pPunto = New PointF(222, nY)
    pPuntoPdf = ConvertCoordinates(pPunto, oPagina, 96, 96)
    oGraphics.DrawString(Dato(lRiga), oFont, oBrush, pPuntoPdf)
    lRiga += 1

    pPunto = New PointF(290, nY)
    pPuntoPdf = ConvertCoordinates(pPunto, oPagina, 96, 96)
    oGraphics.DrawString(Dato(lRiga), oFont, oBrush, pPuntoPdf)
    lRiga += 1

    pPunto = New PointF(374, nY)
    pPuntoPdf = ConvertCoordinates(pPunto, oPagina, 96, 96)
    oGraphics.DrawString(Dato(lRiga), oFont, oBrush, pPuntoPdf)
    lRiga += 1

    pPunto = New PointF(405, nY)
    pPuntoPdf = ConvertCoordinates(pPunto, oPagina, 96, 96)
    oGraphics.DrawString(Dato(lRiga), oFont, oBrush, pPuntoPdf)
    lRiga += 1

    pPunto = New PointF(500, nY)
    pPuntoPdf = ConvertCoordinates(pPunto, oPagina, 96, 96)
    ' In every row the ninth column is at x 500. For row 1 it reads Dato(17 + 8) = Dato(25).
    oGraphics.DrawString(Dato(lRiga), oFont, oBrush, pPuntoPdf)
    lRiga += 1

    pPunto = New PointF(601, nY)
    pPuntoPdf = ConvertCoordinates(pPunto, oPagina, 96, 96)
    oGraphics.DrawString(Dato(lRiga), oFont, oBrush, pPuntoPdf)
    lRiga += 1

    pPunto = New PointF(660, nY)
    pPuntoPdf = ConvertCoordinates(pPunto, oPagina, 96, 96)
    oGraphics.DrawString(Dato(lRiga), oFont, oBrush, pPuntoPdf)
    lRiga += 1

    pPunto = New PointF(730, nY)
    pPuntoPdf = ConvertCoordinates(pPunto, oPagina, 96, 96)
    ' The last cell of row 1, at x 730, reads Dato(28). Adding one to lRiga on the next lines
    ' makes row 2 start at Dato(29).
    oGraphics.DrawString(Dato(lRiga), oFont, oBrush, pPuntoPdf)
    ' Only the call after the x 730 cell advances nY, so each row of twelve values shares one y
    ' and the next block starts a new line.
    nY = nY + 21
    lRiga += 1

    ' Row 2 begins at (40, 268), since 247 + 21 = 268. It reads Dato(29), matching 17 + (2 - 1) *
    ' 12.
    pPunto = New PointF(40, nY)
    pPuntoPdf = ConvertCoordinates(pPunto, oPagina, 96, 96)
    oGraphics.DrawString(Dato(lRiga), oFont, oBrush, pPuntoPdf)
    lRiga += 1

    pPunto = New PointF(80, nY)
    pPuntoPdf = ConvertCoordinates(pPunto, oPagina, 96, 96)
    oGraphics.DrawString(Dato(lRiga), oFont, oBrush, pPuntoPdf)
    lRiga += 1

    pPunto = New PointF(129, nY)
    pPuntoPdf = ConvertCoordinates(pPunto, oPagina, 96, 96)
    oGraphics.DrawString(Dato(lRiga), oFont, oBrush, pPuntoPdf)
    lRiga += 1

    pPunto = New PointF(172, nY)
    pPuntoPdf = ConvertCoordinates(pPunto, oPagina, 96, 96)
    oGraphics.DrawString(Dato(lRiga), oFont, oBrush, pPuntoPdf)
    lRiga += 1

    pPunto = New PointF(222, nY)
    pPuntoPdf = ConvertCoordinates(pPunto, oPagina, 96, 96)
    oGraphics.DrawString(Dato(lRiga), oFont, oBrush, pPuntoPdf)
    lRiga += 1

    pPunto = New PointF(290, nY)
    pPuntoPdf = ConvertCoordinates(pPunto, oPagina, 96, 96)
    oGraphics.DrawString(Dato(lRiga), oFont, oBrush, pPuntoPdf)
    lRiga += 1

    pPunto = New PointF(374, nY)
    pPuntoPdf = ConvertCoordinates(pPunto, oPagina, 96, 96)
    oGraphics.DrawString(Dato(lRiga), oFont, oBrush, pPuntoPdf)
    lRiga += 1

    pPunto = New PointF(405, nY)
    pPuntoPdf = ConvertCoordinates(pPunto, oPagina, 96, 96)
    oGraphics.DrawString(Dato(lRiga), oFont, oBrush, pPuntoPdf)
    lRiga += 1

    pPunto = New PointF(500, nY)
    pPuntoPdf = ConvertCoordinates(pPunto, oPagina, 96, 96)
    oGraphics.DrawString(Dato(lRiga), oFont, oBrush, pPuntoPdf)
    lRiga += 1

    pPunto = New PointF(601, nY)
    pPuntoPdf = ConvertCoordinates(pPunto, oPagina, 96, 96)
    oGraphics.DrawString(Dato(lRiga), oFont, oBrush, pPuntoPdf)
    lRiga += 1

    pPunto = New PointF(660, nY)
    pPuntoPdf = ConvertCoordinates(pPunto, oPagina, 96, 96)
    oGraphics.DrawString(Dato(lRiga), oFont, oBrush, pPuntoPdf)
    lRiga += 1

    pPunto = New PointF(730, nY)
    pPuntoPdf = ConvertCoordinates(pPunto, oPagina, 96, 96)
    oGraphics.DrawString(Dato(lRiga), oFont, oBrush, pPuntoPdf)
    ' This is the 21-unit step after row 2, moving nY from 268 to 289.
    nY = nY + 21
    lRiga += 1

    ' Row 3 starts at (40, 289) with Dato(41) and ends at x 730 with Dato(52).
    pPunto = New PointF(40, nY)
    pPuntoPdf = ConvertCoordinates(pPunto, oPagina, 96, 96)
    oGraphics.DrawString(Dato(lRiga), oFont, oBrush, pPuntoPdf)
    lRiga += 1

    pPunto = New PointF(80, nY)
    pPuntoPdf = ConvertCoordinates(pPunto, oPagina, 96, 96)
    oGraphics.DrawString(Dato(lRiga), oFont, oBrush, pPuntoPdf)
    lRiga += 1

    pPunto = New PointF(129, nY)
    pPuntoPdf = ConvertCoordinates(pPunto, oPagina, 96, 96)
    oGraphics.DrawString(Dato(lRiga), oFont, oBrush, pPuntoPdf)
    lRiga += 1

    pPunto = New PointF(172, nY)
    pPuntoPdf = ConvertCoordinates(pPunto, oPagina, 96, 96)
    oGraphics.DrawString(Dato(lRiga), oFont, oBrush, pPuntoPdf)
    lRiga += 1

    pPunto = New PointF(222, nY)
    pPuntoPdf = ConvertCoordinates(pPunto, oPagina, 96, 96)
    oGraphics.DrawString(Dato(lRiga), oFont, oBrush, pPuntoPdf)
    lRiga += 1

    pPunto = New PointF(290, nY)
    pPuntoPdf = ConvertCoordinates(pPunto, oPagina, 96, 96)
    oGraphics.DrawString(Dato(lRiga), oFont, oBrush, pPuntoPdf)
    lRiga += 1

    pPunto = New PointF(374, nY)
    pPuntoPdf = ConvertCoordinates(pPunto, oPagina, 96, 96)
    oGraphics.DrawString(Dato(lRiga), oFont, oBrush, pPuntoPdf)
    lRiga += 1

    pPunto = New PointF(405, nY)
    pPuntoPdf = ConvertCoordinates(pPunto, oPagina, 96, 96)
    oGraphics.DrawString(Dato(lRiga), oFont, oBrush, pPuntoPdf)
    lRiga += 1

    pPunto = New PointF(500, nY)
    pPuntoPdf = ConvertCoordinates(pPunto, oPagina, 96, 96)
    oGraphics.DrawString(Dato(lRiga), oFont, oBrush, pPuntoPdf)
    lRiga += 1

    pPunto = New PointF(601, nY)
    pPuntoPdf = ConvertCoordinates(pPunto, oPagina, 96, 96)
    oGraphics.DrawString(Dato(lRiga), oFont, oBrush, pPuntoPdf)
    lRiga += 1

    pPunto = New PointF(660, nY)
    pPuntoPdf = ConvertCoordinates(pPunto, oPagina, 96, 96)
    oGraphics.DrawString(Dato(lRiga), oFont, oBrush, pPuntoPdf)
    lRiga += 1

    pPunto = New PointF(730, nY)
    pPuntoPdf = ConvertCoordinates(pPunto, oPagina, 96, 96)
    oGraphics.DrawString(Dato(lRiga), oFont, oBrush, pPuntoPdf)
    ' The 21-unit step after row 3 moves nY from 289 to 310.
    nY = nY + 21
    lRiga += 1

    ' Row 4 reads Dato(53) to Dato(64), all at y 310.
    pPunto = New PointF(40, nY)
    pPuntoPdf = ConvertCoordinates(pPunto, oPagina, 96, 96)
    oGraphics.DrawString(Dato(lRiga), oFont, oBrush, pPuntoPdf)
    lRiga += 1

    pPunto = New PointF(80, nY)
    pPuntoPdf = ConvertCoordinates(pPunto, oPagina, 96, 96)
    oGraphics.DrawString(Dato(lRiga), oFont, oBrush, pPuntoPdf)
    lRiga += 1

    pPunto = New PointF(129, nY)
    pPuntoPdf = ConvertCoordinates(pPunto, oPagina, 96, 96)
    oGraphics.DrawString(Dato(lRiga), oFont, oBrush, pPuntoPdf)
    lRiga += 1

    pPunto = New PointF(172, nY)
    pPuntoPdf = ConvertCoordinates(pPunto, oPagina, 96, 96)
    oGraphics.DrawString(Dato(lRiga), oFont, oBrush, pPuntoPdf)
    lRiga += 1

    pPunto = New PointF(222, nY)
    pPuntoPdf = ConvertCoordinates(pPunto, oPagina, 96, 96)
    oGraphics.DrawString(Dato(lRiga), oFont, oBrush, pPuntoPdf)
    lRiga += 1

    pPunto = New PointF(290, nY)
    pPuntoPdf = ConvertCoordinates(pPunto, oPagina, 96, 96)
    oGraphics.DrawString(Dato(lRiga), oFont, oBrush, pPuntoPdf)
    lRiga += 1

    pPunto = New PointF(374, nY)
    pPuntoPdf = ConvertCoordinates(pPunto, oPagina, 96, 96)
    oGraphics.DrawString(Dato(lRiga), oFont, oBrush, pPuntoPdf)
    lRiga += 1

    pPunto = New PointF(405, nY)
    pPuntoPdf = ConvertCoordinates(pPunto, oPagina, 96, 96)
    oGraphics.DrawString(Dato(lRiga), oFont, oBrush, pPuntoPdf)
    lRiga += 1

    pPunto = New PointF(500, nY)
    pPuntoPdf = ConvertCoordinates(pPunto, oPagina, 96, 96)
    oGraphics.DrawString(Dato(lRiga), oFont, oBrush, pPuntoPdf)
    lRiga += 1

    pPunto = New PointF(601, nY)
    pPuntoPdf = ConvertCoordinates(pPunto, oPagina, 96, 96)
    oGraphics.DrawString(Dato(lRiga), oFont, oBrush, pPuntoPdf)
    lRiga += 1

    pPunto = New PointF(660, nY)
    pPuntoPdf = ConvertCoordinates(pPunto, oPagina, 96, 96)
    oGraphics.DrawString(Dato(lRiga), oFont, oBrush, pPuntoPdf)
    lRiga += 1

    pPunto = New PointF(730, nY)
    pPuntoPdf = ConvertCoordinates(pPunto, oPagina, 96, 96)
    oGraphics.DrawString(Dato(lRiga), oFont, oBrush, pPuntoPdf)
    ' This is the last 21-unit step: nY goes from 310 to 331 for row 5.
    nY = nY + 21
    lRiga += 1

    ' Row 5 covers Dato(65) to Dato(76) at y 331. It is the last row reached by a 21-unit step.
    pPunto = New PointF(40, nY)
    pPuntoPdf = ConvertCoordinates(pPunto, oPagina, 96, 96)
    oGraphics.DrawString(Dato(lRiga), oFont, oBrush, pPuntoPdf)
    lRiga += 1

    pPunto = New PointF(80, nY)
    pPuntoPdf = ConvertCoordinates(pPunto, oPagina, 96, 96)
    oGraphics.DrawString(Dato(lRiga), oFont, oBrush, pPuntoPdf)
    lRiga += 1

    pPunto = New PointF(129, nY)
    pPuntoPdf = ConvertCoordinates(pPunto, oPagina, 96, 96)
    oGraphics.DrawString(Dato(lRiga), oFont, oBrush, pPuntoPdf)
    lRiga += 1

    pPunto = New PointF(172, nY)
    pPuntoPdf = ConvertCoordinates(pPunto, oPagina, 96, 96)
    oGraphics.DrawString(Dato(lRiga), oFont, oBrush, pPuntoPdf)
    lRiga += 1

    pPunto = New PointF(222, nY)
    pPuntoPdf = ConvertCoordinates(pPunto, oPagina, 96, 96)
    oGraphics.DrawString(Dato(lRiga), oFont, oBrush, pPuntoPdf)
    lRiga += 1

    pPunto = New PointF(290, nY)
    pPuntoPdf = ConvertCoordinates(pPunto, oPagina, 96, 96)
    oGraphics.DrawString(Dato(lRiga), oFont, oBrush, pPuntoPdf)
    lRiga += 1

    pPunto = New PointF(374, nY)
    pPuntoPdf = ConvertCoordinates(pPunto, oPagina, 96, 96)
    oGraphics.DrawString(Dato(lRiga), oFont, oBrush, pPuntoPdf)
    lRiga += 1

    pPunto = New PointF(405, nY)
    pPuntoPdf = ConvertCoordinates(pPunto, oPagina, 96, 96)
    oGraphics.DrawString(Dato(lRiga), oFont, oBrush, pPuntoPdf)
    lRiga += 1

    pPunto = New PointF(500, nY)
    pPuntoPdf = ConvertCoordinates(pPunto, oPagina, 96, 96)
    oGraphics.DrawString(Dato(lRiga), oFont, oBrush, pPuntoPdf)
    lRiga += 1

    pPunto = New PointF(601, nY)
    pPuntoPdf = ConvertCoordinates(pPunto, oPagina, 96, 96)
    oGraphics.DrawString(Dato(lRiga), oFont, oBrush, pPuntoPdf)
    lRiga += 1

    pPunto = New PointF(660, nY)
    pPuntoPdf = ConvertCoordinates(pPunto, oPagina, 96, 96)
    oGraphics.DrawString(Dato(lRiga), oFont, oBrush, pPuntoPdf)
    lRiga += 1

    pPunto = New PointF(730, nY)
    pPuntoPdf = ConvertCoordinates(pPunto, oPagina, 96, 96)
    oGraphics.DrawString(Dato(lRiga), oFont, oBrush, pPuntoPdf)
    ' From this row on the pitch is 22 instead of 21. The rows therefore fall at y 247, 268, 289,
    ' 310, 331, 353, 375 and 397, and the closing line at 419.
    nY = nY + 22
    lRiga += 1

    ' Row 6 starts at (40, 353), the first row placed by the 22-unit step. It reads Dato(77).
    pPunto = New PointF(40, nY)
    pPuntoPdf = ConvertCoordinates(pPunto, oPagina, 96, 96)
    oGraphics.DrawString(Dato(lRiga), oFont, oBrush, pPuntoPdf)
    lRiga += 1

    pPunto = New PointF(80, nY)
    pPuntoPdf = ConvertCoordinates(pPunto, oPagina, 96, 96)
    oGraphics.DrawString(Dato(lRiga), oFont, oBrush, pPuntoPdf)
    lRiga += 1

    pPunto = New PointF(129, nY)
    pPuntoPdf = ConvertCoordinates(pPunto, oPagina, 96, 96)
    oGraphics.DrawString(Dato(lRiga), oFont, oBrush, pPuntoPdf)
    lRiga += 1

    pPunto = New PointF(172, nY)
    pPuntoPdf = ConvertCoordinates(pPunto, oPagina, 96, 96)
    oGraphics.DrawString(Dato(lRiga), oFont, oBrush, pPuntoPdf)
    lRiga += 1

    pPunto = New PointF(222, nY)
    pPuntoPdf = ConvertCoordinates(pPunto, oPagina, 96, 96)
    oGraphics.DrawString(Dato(lRiga), oFont, oBrush, pPuntoPdf)
    lRiga += 1

    pPunto = New PointF(290, nY)
    pPuntoPdf = ConvertCoordinates(pPunto, oPagina, 96, 96)
    oGraphics.DrawString(Dato(lRiga), oFont, oBrush, pPuntoPdf)
    lRiga += 1

    pPunto = New PointF(374, nY)
    pPuntoPdf = ConvertCoordinates(pPunto, oPagina, 96, 96)
    oGraphics.DrawString(Dato(lRiga), oFont, oBrush, pPuntoPdf)
    lRiga += 1

    pPunto = New PointF(405, nY)
    pPuntoPdf = ConvertCoordinates(pPunto, oPagina, 96, 96)
    oGraphics.DrawString(Dato(lRiga), oFont, oBrush, pPuntoPdf)
    lRiga += 1

    pPunto = New PointF(500, nY)
    pPuntoPdf = ConvertCoordinates(pPunto, oPagina, 96, 96)
    oGraphics.DrawString(Dato(lRiga), oFont, oBrush, pPuntoPdf)
    lRiga += 1

    pPunto = New PointF(601, nY)
    pPuntoPdf = ConvertCoordinates(pPunto, oPagina, 96, 96)
    oGraphics.DrawString(Dato(lRiga), oFont, oBrush, pPuntoPdf)
    lRiga += 1

    pPunto = New PointF(660, nY)
    pPuntoPdf = ConvertCoordinates(pPunto, oPagina, 96, 96)
    oGraphics.DrawString(Dato(lRiga), oFont, oBrush, pPuntoPdf)
    lRiga += 1

    pPunto = New PointF(730, nY)
    pPuntoPdf = ConvertCoordinates(pPunto, oPagina, 96, 96)
    oGraphics.DrawString(Dato(lRiga), oFont, oBrush, pPuntoPdf)
    ' The 22-unit step after row 6 moves nY from 353 to 375.
    nY = nY + 22
    lRiga += 1

    ' Row 7 covers Dato(89) to Dato(100) at y 375.
    pPunto = New PointF(40, nY)
    pPuntoPdf = ConvertCoordinates(pPunto, oPagina, 96, 96)
    oGraphics.DrawString(Dato(lRiga), oFont, oBrush, pPuntoPdf)
    lRiga += 1

    pPunto = New PointF(80, nY)
    pPuntoPdf = ConvertCoordinates(pPunto, oPagina, 96, 96)
    oGraphics.DrawString(Dato(lRiga), oFont, oBrush, pPuntoPdf)
    lRiga += 1

    pPunto = New PointF(129, nY)
    pPuntoPdf = ConvertCoordinates(pPunto, oPagina, 96, 96)
    oGraphics.DrawString(Dato(lRiga), oFont, oBrush, pPuntoPdf)
    lRiga += 1

    pPunto = New PointF(172, nY)
    pPuntoPdf = ConvertCoordinates(pPunto, oPagina, 96, 96)
    oGraphics.DrawString(Dato(lRiga), oFont, oBrush, pPuntoPdf)
    lRiga += 1

    pPunto = New PointF(222, nY)
    pPuntoPdf = ConvertCoordinates(pPunto, oPagina, 96, 96)
    oGraphics.DrawString(Dato(lRiga), oFont, oBrush, pPuntoPdf)
    lRiga += 1

    pPunto = New PointF(290, nY)
    pPuntoPdf = ConvertCoordinates(pPunto, oPagina, 96, 96)
    oGraphics.DrawString(Dato(lRiga), oFont, oBrush, pPuntoPdf)
    lRiga += 1

    pPunto = New PointF(374, nY)
    pPuntoPdf = ConvertCoordinates(pPunto, oPagina, 96, 96)
    oGraphics.DrawString(Dato(lRiga), oFont, oBrush, pPuntoPdf)
    lRiga += 1

    pPunto = New PointF(405, nY)
    pPuntoPdf = ConvertCoordinates(pPunto, oPagina, 96, 96)
    oGraphics.DrawString(Dato(lRiga), oFont, oBrush, pPuntoPdf)
    lRiga += 1

    pPunto = New PointF(500, nY)
    pPuntoPdf = ConvertCoordinates(pPunto, oPagina, 96, 96)
    oGraphics.DrawString(Dato(lRiga), oFont, oBrush, pPuntoPdf)
    lRiga += 1

    pPunto = New PointF(601, nY)
    pPuntoPdf = ConvertCoordinates(pPunto, oPagina, 96, 96)
    oGraphics.DrawString(Dato(lRiga), oFont, oBrush, pPuntoPdf)
    lRiga += 1

    pPunto = New PointF(660, nY)
    pPuntoPdf = ConvertCoordinates(pPunto, oPagina, 96, 96)
    oGraphics.DrawString(Dato(lRiga), oFont, oBrush, pPuntoPdf)
    lRiga += 1

    pPunto = New PointF(730, nY)
    pPuntoPdf = ConvertCoordinates(pPunto, oPagina, 96, 96)
    oGraphics.DrawString(Dato(lRiga), oFont, oBrush, pPuntoPdf)
    ' The 22-unit step after row 7 moves nY from 375 to 397.
    nY = nY + 22
    lRiga += 1

    ' Row 8 starts at (40, 397) with Dato(101). Its last cell, at x 730, is Dato(112), which
    ' closes the 96 detail values.
    pPunto = New PointF(40, nY)
    pPuntoPdf = ConvertCoordinates(pPunto, oPagina, 96, 96)
    oGraphics.DrawString(Dato(lRiga), oFont, oBrush, pPuntoPdf)
    lRiga += 1

    pPunto = New PointF(80, nY)
    pPuntoPdf = ConvertCoordinates(pPunto, oPagina, 96, 96)
    oGraphics.DrawString(Dato(lRiga), oFont, oBrush, pPuntoPdf)
    lRiga += 1

    pPunto = New PointF(129, nY)
    pPuntoPdf = ConvertCoordinates(pPunto, oPagina, 96, 96)
    oGraphics.DrawString(Dato(lRiga), oFont, oBrush, pPuntoPdf)
    lRiga += 1

    pPunto = New PointF(172, nY)
    pPuntoPdf = ConvertCoordinates(pPunto, oPagina, 96, 96)
    oGraphics.DrawString(Dato(lRiga), oFont, oBrush, pPuntoPdf)
    lRiga += 1

    pPunto = New PointF(222, nY)
    pPuntoPdf = ConvertCoordinates(pPunto, oPagina, 96, 96)
    oGraphics.DrawString(Dato(lRiga), oFont, oBrush, pPuntoPdf)
    lRiga += 1

    pPunto = New PointF(290, nY)
    pPuntoPdf = ConvertCoordinates(pPunto, oPagina, 96, 96)
    oGraphics.DrawString(Dato(lRiga), oFont, oBrush, pPuntoPdf)
    lRiga += 1

    pPunto = New PointF(374, nY)
    pPuntoPdf = ConvertCoordinates(pPunto, oPagina, 96, 96)
    oGraphics.DrawString(Dato(lRiga), oFont, oBrush, pPuntoPdf)
    lRiga += 1

    pPunto = New PointF(405, nY)
    pPuntoPdf = ConvertCoordinates(pPunto, oPagina, 96, 96)
    oGraphics.DrawString(Dato(lRiga), oFont, oBrush, pPuntoPdf)
    lRiga += 1

    pPunto = New PointF(500, nY)
    pPuntoPdf = ConvertCoordinates(pPunto, oPagina, 96, 96)
    oGraphics.DrawString(Dato(lRiga), oFont, oBrush, pPuntoPdf)
    lRiga += 1

    pPunto = New PointF(601, nY)
    pPuntoPdf = ConvertCoordinates(pPunto, oPagina, 96, 96)
    oGraphics.DrawString(Dato(lRiga), oFont, oBrush, pPuntoPdf)
    lRiga += 1

    pPunto = New PointF(660, nY)
    pPuntoPdf = ConvertCoordinates(pPunto, oPagina, 96, 96)
    oGraphics.DrawString(Dato(lRiga), oFont, oBrush, pPuntoPdf)
    lRiga += 1

    pPunto = New PointF(730, nY)
    pPuntoPdf = ConvertCoordinates(pPunto, oPagina, 96, 96)
    oGraphics.DrawString(Dato(lRiga), oFont, oBrush, pPuntoPdf)
    ' One more 22-unit step moves nY from 397 to 419 for the closing line. Nothing else on the
    ' page is drawn below it.
    nY = nY + 22
    lRiga += 1

    ' The last two values, Dato(112) and Dato(113), sit only under the columns at x 374 and 405,
    ' one step below the eighth row.
    pPunto = New PointF(374, nY)
    ' lRiga is 113 when this line runs. By the same counting, the two closing draws read Dato(113)
    ' at x 374 and Dato(114) at x 405. An array whose last index is below 114 leaves at least the
    ' last of them to the error handler.
    pPuntoPdf = ConvertCoordinates(pPunto, oPagina, 96, 96)
    oGraphics.DrawString(Dato(lRiga), oFont, oBrush, pPuntoPdf)
    lRiga += 1

    pPunto = New PointF(405, nY)
    pPuntoPdf = ConvertCoordinates(pPunto, oPagina, 96, 96)
    ' The final draw has no lRiga increment after it, because no further value is read.
    oGraphics.DrawString(Dato(lRiga), oFont, oBrush, pPuntoPdf)

    ' DrawString only records content in oGraphics. Nothing appears on the page until it is added
    ' here, so this call must stay before SalvaFile.
    oGraphics.AddToPageForeground(oPagina)
    ' SalvaFile receives the processor only after the foreground has been added. Control then
    ' falls straight into Fine, so the success path also releases resources.
    SalvaFile(oPdf)

' Fine is reached in two ways: by falling through after SalvaFile, or by GoTo from the handler
' when GestioneERRORE answers "N". Both paths run the same release call.
Fine:
    ' The font created in this method is passed here together with the processor and graphics. The
    ' shared brush is not passed.
    RilasciaRisorse(oPdf, oGraphics, oFont)
    ' Without this Exit Sub, the success path would run on into Err_Report and call GestioneERRORE
    ' with no error pending.
    Exit Sub
' When GestioneERRORE returns "N", the method leaves through Fine without adding the drawing or
' saving. Any other answer resumes at the statement after the failing one, so a bad field is
' skipped and the remaining fields are still drawn and saved.
Err_Report:
    ' The label passed to GestioneERRORE joins "DLLStampaModello" with this method's name, and the
    ' last argument is False. Only a return of exactly "N" is tested; every other string resumes.
    If GestioneERRORE(Err.Number, Err.Description, "DLLStampaModello" & " - " & "CreaIntra2Allegato3", False) = "N" Then
      GoTo Fine
    Else
      ' Each failure calls GestioneERRORE again. For example, an array that ends at index 112
      ' fails on the two closing draws, producing two calls, one per missing field. After each,
      ' control resumes at the lRiga increment that follows the failed draw.
      Resume Next
    End If

  End Sub
End Class
