' Fills the PDF template "Allegato 2 Mod. INTRA-1 Bis.pdf" by drawing the strings of a
' caller-supplied array at fixed positions on the template's last page, then saving the result.
' The single method walks the array with one running index, Nriga: Dato(1) to Dato(16) go on a
' header line, Dato(17) to Dato(151) fill nine detail rows of 15 columns each, and Dato(152) goes
' in one field below the rows. Each point passes through basCostanti.ConvertCoordinates before it
' is drawn. The drawings reach the page only when AddToPageForeground runs, and only then are
' SalvaFile and RilasciaRisorse called, in that order. Runtime errors go to GestioneERRORE, which
' decides between resuming with the next statement and releasing resources to stop.
Imports ADODB
Imports ZallaFenGestioneErrore
Imports DevExpress.Pdf

Imports DevExpress.Utils.Extensions
Imports System.Drawing
Imports System.Windows.Forms

Partial Public Class clsCreaModelliDev
    ''' <summary>
    ''' Dato is read strictly by position, from index 1 up to index 152, and index 0 is never read.
    ''' Each element's place in the array decides where it lands on the page. Inserting or removing
    ''' a field anywhere therefore shifts every later value into the next box. The result is the
    ''' saved PDF, not a return value.
    ''' </summary>
    Public Sub CreaIntra1Allegato2(ByVal Dato() As String) 'colonna 1,2,7,8,10
        ' Unstructured handling: any runtime error from here on jumps to the label at the end.
        ' Depending on GestioneERRORE, execution either resumes after the failing statement or
        ' stops after releasing the PDF objects.
        On Error GoTo CreaIntra1Allegato2Err
        ' k1 holds the vertical layout coordinate of the line being filled and is reused for every
        ' row. k2 holds the horizontal coordinate of the stepped header cells. Both are Short and
        ' widen to Single when passed to PointF.
        Dim k1 As Short, k2 As Short
        ' Dato(17) is the first box of the first detail row (x 67, y 254). If it is missing, the
        ' method ends before any template is loaded, so no file is produced at all.
        If Dato(17) Is Nothing Then Exit Sub
        ' An empty first detail value is treated the same as a missing one. With no data in the
        ' first row, the form is skipped rather than saved with only the header.
        If Len(Dato(17)) = 0 Then Exit Sub

        ' The processor is created per call and owns the loaded document. It is handed to
        ' RilasciaRisorse both on the normal path and on the error path.
        Dim TemplateDoc As New PdfDocumentProcessor()

        ' The template is read from the folder held in PathModelli plus a backslash and the fixed
        ' file name. Every field below is drawn on top of this existing layout.
        TemplateDoc.LoadDocument(PathModelli & "\Allegato 2 Mod. INTRA-1 Bis.pdf")

        ' One PdfGraphics collects all the DrawString calls in memory. Nothing becomes part of the
        ' page until AddToPageForeground is called near the end, so saving before that call would
        ' write the bare template.
        Dim gr As PdfGraphics = TemplateDoc.CreateGraphics()
        Dim Pages = TemplateDoc.Document.Pages
        ' The target is the last page of the template, whatever the variable is called. For a
        ' one-page template, first and last are the same page.
        Dim FirstPage = Pages(Pages.Count - 1)

        ' The shared black system brush is used as the text colour for every field. It is not
        ' passed to RilasciaRisorse, which receives only the document, the graphics and the font.
        Dim brush1 As SolidBrush = CType(System.Drawing.Brushes.Black, SolidBrush)
        ' A fixed-width 8-point font gives every character the same advance. That keeps
        ' multi-character values aligned within boxes of a known width; this font object is
        ' released along with the document.
        Dim font1 As New Font("Lucida Console", 8, FontStyle.Regular)
        ' This point holds the converted point that is actually passed to DrawString.
        Dim StrDaScrivere As PointF
        ' This point holds the raw layout position, copied from the Posizione notes in the
        ' comments.
        Dim stampa As PointF


        'Testata
        Dim Nriga As Short = 1
        ' The header line sits at layout y 153. Its first five boxes use literal x values, and the
        ' rest are stepped through k2.
        k1 = 153
        '******************************* RIGA 153

        '    Tipo:  C2   Posizione: (314,0; 153,0)
        stampa = New PointF(314.0, k1)
        ' Every position goes through the same conversion with 96 for both resolution arguments. A
        ' field added later must use the same call with the same page and values, or it will not
        ' line up with the rest.
        StrDaScrivere = basCostanti.ConvertCoordinates(stampa, FirstPage, 96, 96)
        ' Dato(1) is drawn at (314, 153). Nriga starts at 1 and is incremented before each later
        ' field, so the array index always equals the field's order of appearance on the page.
        gr.DrawString(Dato(Nriga), font1, brush1, StrDaScrivere)

        '    Tipo:  C2   Posizione: (328,0; 153,0)
        Nriga += 1
        ' Dato(2) is drawn at x 328, only 14 units right of Dato(1), so the two values share a
        ' narrow stretch of the header line.
        stampa = New PointF(328.0, k1)
        StrDaScrivere = basCostanti.ConvertCoordinates(stampa, FirstPage, 96, 96)
        gr.DrawString(Dato(Nriga), font1, brush1, StrDaScrivere)

        '    Tipo:  C3/2   Posizione: (417,0; 153,0)
        Nriga += 1
        ' Dato(3) is drawn at x 417.
        stampa = New PointF(417.0, k1)
        StrDaScrivere = basCostanti.ConvertCoordinates(stampa, FirstPage, 96, 96)
        gr.DrawString(Dato(Nriga), font1, brush1, StrDaScrivere)

        '    Tipo:  C3/2   Posizione: (496,0; 153,0)
        Nriga += 1
        ' Dato(4) is drawn at x 496.
        stampa = New PointF(496.0, k1)
        StrDaScrivere = basCostanti.ConvertCoordinates(stampa, FirstPage, 96, 96)
        gr.DrawString(Dato(Nriga), font1, brush1, StrDaScrivere)

        '    Tipo:  C2   Posizione: (511,0; 153,0)
        Nriga += 1
        ' Dato(5) is drawn at x 511, 15 units after Dato(4). It is the last header box with a
        ' literal x coordinate.
        stampa = New PointF(511.0, k1)
        StrDaScrivere = basCostanti.ConvertCoordinates(stampa, FirstPage, 96, 96)
        gr.DrawString(Dato(Nriga), font1, brush1, StrDaScrivere)


        '    Tipo:  n1   Posizione: (620,0; 153,0)
        k2 = 620
        ' From here the header boxes are evenly spaced, so x is kept in k2 and advanced by a fixed
        ' step. Dato(6) starts at k2 = 620.
        Nriga += 1
        ' Passing k2 and k1 (both Short) widens them to Single. The point is the same as with
        ' literals such as 620.0.
        stampa = New PointF(k2, k1)
        StrDaScrivere = basCostanti.ConvertCoordinates(stampa, FirstPage, 96, 96)
        gr.DrawString(Dato(Nriga), font1, brush1, StrDaScrivere)

        '    Tipo:  n1   Posizione: (635,0; 153,0)
        k2 += 15
        ' With a step of 15, Dato(7) lands at 635. The step is applied before drawing, so each
        ' box's x is the previous x plus 15.
        Nriga += 1
        stampa = New PointF(k2, k1)
        StrDaScrivere = basCostanti.ConvertCoordinates(stampa, FirstPage, 96, 96)
        gr.DrawString(Dato(Nriga), font1, brush1, StrDaScrivere)

        '    Tipo:  n1   Posizione: (650,0; 153,0)
        k2 += 15
        ' Dato(8) is drawn at 650.
        Nriga += 1
        stampa = New PointF(k2, k1)
        StrDaScrivere = basCostanti.ConvertCoordinates(stampa, FirstPage, 96, 96)
        gr.DrawString(Dato(Nriga), font1, brush1, StrDaScrivere)

        '    Tipo:  n1   Posizione: (665,0; 153,0)
        k2 += 15
        ' Dato(9) is drawn at 665.
        Nriga += 1
        stampa = New PointF(k2, k1)
        StrDaScrivere = basCostanti.ConvertCoordinates(stampa, FirstPage, 96, 96)
        gr.DrawString(Dato(Nriga), font1, brush1, StrDaScrivere)

        '    Tipo:  n1   Posizione: (680,0; 153,0)
        k2 += 15
        ' Dato(10) is drawn at 680.
        Nriga += 1
        stampa = New PointF(k2, k1)
        StrDaScrivere = basCostanti.ConvertCoordinates(stampa, FirstPage, 96, 96)
        gr.DrawString(Dato(Nriga), font1, brush1, StrDaScrivere)
        '    Tipo:  n1   Posizione: (695,0; 153,0)
        k2 += 15
        Nriga += 1
        ' Dato(11) is drawn at 695.
        stampa = New PointF(k2, k1)
        StrDaScrivere = basCostanti.ConvertCoordinates(stampa, FirstPage, 96, 96)
        gr.DrawString(Dato(Nriga), font1, brush1, StrDaScrivere)

        '    Tipo:  n1   Posizione: (710,0; 153,0)
        k2 += 15
        Nriga += 1
        ' Dato(12) is drawn at 710.
        stampa = New PointF(k2, k1)
        StrDaScrivere = basCostanti.ConvertCoordinates(stampa, FirstPage, 96, 96)
        gr.DrawString(Dato(Nriga), font1, brush1, StrDaScrivere)

        '    Tipo:  n1   Posizione: (725,0; 153,0)
        k2 += 15
        Nriga += 1
        ' Dato(13) is drawn at 725, which is 620 + 7 × 15. It is the last box on the 15-unit step.
        stampa = New PointF(k2, k1)
        StrDaScrivere = basCostanti.ConvertCoordinates(stampa, FirstPage, 96, 96)
        gr.DrawString(Dato(Nriga), font1, brush1, StrDaScrivere)

        '    Tipo:  n1   Posizione: (741,0; 153,0)
        k2 += 16
        ' The step widens to 16 for the last three header boxes: 725 + 16 = 741 for Dato(14).
        ' Changing either step moves every later header box.
        Nriga += 1
        stampa = New PointF(k2, k1)
        StrDaScrivere = basCostanti.ConvertCoordinates(stampa, FirstPage, 96, 96)
        gr.DrawString(Dato(Nriga), font1, brush1, StrDaScrivere)

        '    Tipo:  n1   Posizione: (757,0; 153,0)
        k2 += 16
        ' Dato(15) is drawn at 741 + 16 = 757.
        Nriga += 1
        stampa = New PointF(k2, k1)
        StrDaScrivere = basCostanti.ConvertCoordinates(stampa, FirstPage, 96, 96)
        gr.DrawString(Dato(Nriga), font1, brush1, StrDaScrivere)

        '    Tipo:  n1   Posizione: (773,0; 153,0)
        k2 += 16
        ' Dato(16) is drawn at 773 and closes the header. Nriga is now 16, so the detail rows
        ' begin at Dato(17).
        Nriga += 1
        stampa = New PointF(k2, k1)
        StrDaScrivere = basCostanti.ConvertCoordinates(stampa, FirstPage, 96, 96)
        gr.DrawString(Dato(Nriga), font1, brush1, StrDaScrivere)

        ' The detail rows start at layout y 254. Each row draws 15 boxes at the same x positions:
        ' 67, 102, 180, 270, 382, 406, 466, 568, 660, 730, 808, 842, 877, 909 and 945.
        k1 = 254
        '******************************* RIGA 254
        '    Tipo:  C2   Posizione: (67,0; 254,0)
        Nriga += 1
        ' Dato(17) is drawn first, the element the guard at the top checks. For row r and column c
        ' (both counted from 1), the index is 17 + 15 × (r − 1) + (c − 1).
        stampa = New PointF(67.0, k1)
        StrDaScrivere = basCostanti.ConvertCoordinates(stampa, FirstPage, 96, 96)
        gr.DrawString(Dato(Nriga), font1, brush1, StrDaScrivere)

        '    Tipo:  C2   Posizione: (102,0; 254,0)
        Nriga += 1
        ' Row 1, column 2 is Dato(18), 35 units to the right of column 1.
        stampa = New PointF(102.0, k1)
        StrDaScrivere = basCostanti.ConvertCoordinates(stampa, FirstPage, 96, 96)
        gr.DrawString(Dato(Nriga), font1, brush1, StrDaScrivere)

        '    Tipo:  C2   Posizione: (180,0; 254,0)
        Nriga += 1
        stampa = New PointF(180.0, k1)
        StrDaScrivere = basCostanti.ConvertCoordinates(stampa, FirstPage, 96, 96)
        gr.DrawString(Dato(Nriga), font1, brush1, StrDaScrivere)

        '    Tipo:  C3   Posizione: (270,0; 254,0)
        Nriga += 1
        ' Row 1, column 4 is Dato(20), at x 270. The single trailing field at the end reuses this
        ' same x.
        stampa = New PointF(270.0, k1)
        StrDaScrivere = basCostanti.ConvertCoordinates(stampa, FirstPage, 96, 96)
        gr.DrawString(Dato(Nriga), font1, brush1, StrDaScrivere)

        '    Tipo:  C3/2   Posizione: (382,0; 254,0)
        Nriga += 1
        ' Row 1, column 5 is Dato(21), at x 382. The next box starts only 24 units later at 406,
        ' so a long value here will overlap column 6.
        stampa = New PointF(382.0, k1)
        StrDaScrivere = basCostanti.ConvertCoordinates(stampa, FirstPage, 96, 96)
        gr.DrawString(Dato(Nriga), font1, brush1, StrDaScrivere)

        '    Tipo:  C2   Posizione: (406,0; 254,0)
        Nriga += 1
        stampa = New PointF(406.0, k1)
        StrDaScrivere = basCostanti.ConvertCoordinates(stampa, FirstPage, 96, 96)
        gr.DrawString(Dato(Nriga), font1, brush1, StrDaScrivere)

        '    Tipo:  C3   Posizione: (466,0; 254,0)
        Nriga += 1
        stampa = New PointF(466.0, k1)
        StrDaScrivere = basCostanti.ConvertCoordinates(stampa, FirstPage, 96, 96)
        gr.DrawString(Dato(Nriga), font1, brush1, StrDaScrivere)

        '    Tipo:  C3   Posizione: (568,0; 254,0)
        Nriga += 1
        ' Row 1, column 8 is Dato(24), at x 568, followed by a 92-unit gap to column 9.
        stampa = New PointF(568.0, k1)
        StrDaScrivere = basCostanti.ConvertCoordinates(stampa, FirstPage, 96, 96)
        gr.DrawString(Dato(Nriga), font1, brush1, StrDaScrivere)

        '    Tipo:  C3/2   Posizione: (660,0; 254,0)
        Nriga += 1
        stampa = New PointF(660.0, k1)
        StrDaScrivere = basCostanti.ConvertCoordinates(stampa, FirstPage, 96, 96)
        gr.DrawString(Dato(Nriga), font1, brush1, StrDaScrivere)

        '    Tipo:  C3/2   Posizione: (730,0; 254,0)
        Nriga += 1
        stampa = New PointF(730.0, k1)
        StrDaScrivere = basCostanti.ConvertCoordinates(stampa, FirstPage, 96, 96)
        gr.DrawString(Dato(Nriga), font1, brush1, StrDaScrivere)

        '    Tipo:  C2   Posizione: (808,0; 254,0)
        Nriga += 1
        ' Columns 11 to 15 (x 808 to 945) are spaced only 32 to 36 units apart. This row fills
        ' them with Dato(27) to Dato(31).
        stampa = New PointF(808.0, k1)
        StrDaScrivere = basCostanti.ConvertCoordinates(stampa, FirstPage, 96, 96)
        gr.DrawString(Dato(Nriga), font1, brush1, StrDaScrivere)

        '    Tipo:  C2   Posizione: (842,0; 254,0)
        Nriga += 1
        stampa = New PointF(842.0, k1)
        StrDaScrivere = basCostanti.ConvertCoordinates(stampa, FirstPage, 96, 96)
        gr.DrawString(Dato(Nriga), font1, brush1, StrDaScrivere)

        '    Tipo:  C2   Posizione: (877,0; 254,0)
        Nriga += 1
        stampa = New PointF(877.0, k1)
        StrDaScrivere = basCostanti.ConvertCoordinates(stampa, FirstPage, 96, 96)
        gr.DrawString(Dato(Nriga), font1, brush1, StrDaScrivere)

        '    Tipo:  C2   Posizione: (909,0; 254,0)
        Nriga += 1
        stampa = New PointF(909.0, k1)
        StrDaScrivere = basCostanti.ConvertCoordinates(stampa, FirstPage, 96, 96)
        gr.DrawString(Dato(Nriga), font1, brush1, StrDaScrivere)

        '    Tipo:  C2   Posizione: (945,0; 254,0)
        Nriga += 1
        ' Dato(31) is the last box of row 1. The first detail row therefore consumes 15 elements,
        ' from 17 to 31.
        stampa = New PointF(945.0, k1)
        StrDaScrivere = basCostanti.ConvertCoordinates(stampa, FirstPage, 96, 96)
        gr.DrawString(Dato(Nriga), font1, brush1, StrDaScrivere)

        '******************************* RIGA 284

        k1 = k1 + 30
        '    Tipo:  C2   Posizione: (67,0; 284,0)
        Nriga += 1
        ' Row 2 is at y 284, because k1 was raised by 30 from 254. It consumes Dato(32) to
        ' Dato(46), starting here with column 1.
        stampa = New PointF(67.0, k1)
        StrDaScrivere = basCostanti.ConvertCoordinates(stampa, FirstPage, 96, 96)
        gr.DrawString(Dato(Nriga), font1, brush1, StrDaScrivere)

        '    Tipo:  C2   Posizione: (102,0; 284,0)
        Nriga += 1
        stampa = New PointF(102.0, k1)
        StrDaScrivere = basCostanti.ConvertCoordinates(stampa, FirstPage, 96, 96)
        gr.DrawString(Dato(Nriga), font1, brush1, StrDaScrivere)

        '    Tipo:  C2   Posizione: (180,0; 284,0)
        Nriga += 1
        stampa = New PointF(180.0, k1)
        StrDaScrivere = basCostanti.ConvertCoordinates(stampa, FirstPage, 96, 96)
        gr.DrawString(Dato(Nriga), font1, brush1, StrDaScrivere)

        '    Tipo:  C3   Posizione: (270,0; 284,0)
        Nriga += 1
        stampa = New PointF(270.0, k1)
        StrDaScrivere = basCostanti.ConvertCoordinates(stampa, FirstPage, 96, 96)
        gr.DrawString(Dato(Nriga), font1, brush1, StrDaScrivere)

        '    Tipo:  C3/2   Posizione: (382,0; 284,0)
        Nriga += 1
        stampa = New PointF(382.0, k1)
        StrDaScrivere = basCostanti.ConvertCoordinates(stampa, FirstPage, 96, 96)
        gr.DrawString(Dato(Nriga), font1, brush1, StrDaScrivere)

        '    Tipo:  C2   Posizione: (406,0; 284,0)
        Nriga += 1
        stampa = New PointF(406.0, k1)
        StrDaScrivere = basCostanti.ConvertCoordinates(stampa, FirstPage, 96, 96)
        gr.DrawString(Dato(Nriga), font1, brush1, StrDaScrivere)

        '    Tipo:  C3   Posizione: (466,0; 284,0)
        Nriga += 1
        stampa = New PointF(466.0, k1)
        StrDaScrivere = basCostanti.ConvertCoordinates(stampa, FirstPage, 96, 96)
        gr.DrawString(Dato(Nriga), font1, brush1, StrDaScrivere)

        '    Tipo:  C3   Posizione: (568,0; 284,0)
        Nriga += 1
        stampa = New PointF(568.0, k1)
        StrDaScrivere = basCostanti.ConvertCoordinates(stampa, FirstPage, 96, 96)
        gr.DrawString(Dato(Nriga), font1, brush1, StrDaScrivere)

        '    Tipo:  C3/2   Posizione: (660,0; 284,0)
        Nriga += 1
        stampa = New PointF(660.0, k1)
        StrDaScrivere = basCostanti.ConvertCoordinates(stampa, FirstPage, 96, 96)
        gr.DrawString(Dato(Nriga), font1, brush1, StrDaScrivere)

        '    Tipo:  C3/2   Posizione: (730,0; 284,0)
        Nriga += 1
        stampa = New PointF(730.0, k1)
        StrDaScrivere = basCostanti.ConvertCoordinates(stampa, FirstPage, 96, 96)
        gr.DrawString(Dato(Nriga), font1, brush1, StrDaScrivere)

        '    Tipo:  C2   Posizione: (808,0; 284,0)
        Nriga += 1
        stampa = New PointF(808.0, k1)
        StrDaScrivere = basCostanti.ConvertCoordinates(stampa, FirstPage, 96, 96)
        gr.DrawString(Dato(Nriga), font1, brush1, StrDaScrivere)

        '    Tipo:  C2   Posizione: (842,0; 284,0)
        Nriga += 1
        stampa = New PointF(842.0, k1)
        StrDaScrivere = basCostanti.ConvertCoordinates(stampa, FirstPage, 96, 96)
        gr.DrawString(Dato(Nriga), font1, brush1, StrDaScrivere)

        '    Tipo:  C2   Posizione: (877,0; 284,0)
        Nriga += 1
        stampa = New PointF(877.0, k1)
        StrDaScrivere = basCostanti.ConvertCoordinates(stampa, FirstPage, 96, 96)
        gr.DrawString(Dato(Nriga), font1, brush1, StrDaScrivere)

        '    Tipo:  C2   Posizione: (909,0; 284,0)
        Nriga += 1
        stampa = New PointF(909.0, k1)
        StrDaScrivere = basCostanti.ConvertCoordinates(stampa, FirstPage, 96, 96)
        gr.DrawString(Dato(Nriga), font1, brush1, StrDaScrivere)

        '    Tipo:  C2   Posizione: (945,0; 284,0)
        Nriga += 1
        ' Dato(46) is drawn at (945, 284) and closes row 2.
        stampa = New PointF(945.0, k1)
        StrDaScrivere = basCostanti.ConvertCoordinates(stampa, FirstPage, 96, 96)
        gr.DrawString(Dato(Nriga), font1, brush1, StrDaScrivere)

        '******************************* RIGA 314
        k1 = k1 + 30
        '    Tipo:  C2   Posizione: (67,0; 314,0)
        Nriga += 1
        ' Row 3 is at y 314, after the second 30-unit step. It holds Dato(47) to Dato(61).
        stampa = New PointF(67.0, k1)
        StrDaScrivere = basCostanti.ConvertCoordinates(stampa, FirstPage, 96, 96)
        gr.DrawString(Dato(Nriga), font1, brush1, StrDaScrivere)

        '    Tipo:  C2   Posizione: (102,0; 314,0)
        Nriga += 1
        stampa = New PointF(102.0, k1)
        StrDaScrivere = basCostanti.ConvertCoordinates(stampa, FirstPage, 96, 96)
        gr.DrawString(Dato(Nriga), font1, brush1, StrDaScrivere)

        '    Tipo:  C2   Posizione: (180,0; 314,0)
        Nriga += 1
        stampa = New PointF(180.0, k1)
        StrDaScrivere = basCostanti.ConvertCoordinates(stampa, FirstPage, 96, 96)
        gr.DrawString(Dato(Nriga), font1, brush1, StrDaScrivere)

        '    Tipo:  C3   Posizione: (270,0; 314,0)
        Nriga += 1
        stampa = New PointF(270.0, k1)
        StrDaScrivere = basCostanti.ConvertCoordinates(stampa, FirstPage, 96, 96)
        gr.DrawString(Dato(Nriga), font1, brush1, StrDaScrivere)

        '    Tipo:  C3/2   Posizione: (382,0; 314,0)
        Nriga += 1
        stampa = New PointF(382.0, k1)
        StrDaScrivere = basCostanti.ConvertCoordinates(stampa, FirstPage, 96, 96)
        gr.DrawString(Dato(Nriga), font1, brush1, StrDaScrivere)

        '    Tipo:  C2   Posizione: (406,0; 314,0)
        Nriga += 1
        stampa = New PointF(406.0, k1)
        StrDaScrivere = basCostanti.ConvertCoordinates(stampa, FirstPage, 96, 96)
        gr.DrawString(Dato(Nriga), font1, brush1, StrDaScrivere)

        '    Tipo:  C3   Posizione: (466,0; 314,0)
        Nriga += 1
        stampa = New PointF(466.0, k1)
        StrDaScrivere = basCostanti.ConvertCoordinates(stampa, FirstPage, 96, 96)
        gr.DrawString(Dato(Nriga), font1, brush1, StrDaScrivere)

        '    Tipo:  C3   Posizione: (568,0; 314,0)
        Nriga += 1
        stampa = New PointF(568.0, k1)
        StrDaScrivere = basCostanti.ConvertCoordinates(stampa, FirstPage, 96, 96)
        gr.DrawString(Dato(Nriga), font1, brush1, StrDaScrivere)

        '    Tipo:  C3/2   Posizione: (660,0; 314,0)
        Nriga += 1
        stampa = New PointF(660.0, k1)
        StrDaScrivere = basCostanti.ConvertCoordinates(stampa, FirstPage, 96, 96)
        gr.DrawString(Dato(Nriga), font1, brush1, StrDaScrivere)

        '    Tipo:  C3/2   Posizione: (730,0; 314,0)
        Nriga += 1
        stampa = New PointF(730.0, k1)
        StrDaScrivere = basCostanti.ConvertCoordinates(stampa, FirstPage, 96, 96)
        gr.DrawString(Dato(Nriga), font1, brush1, StrDaScrivere)

        '    Tipo:  C2   Posizione: (808,0; 314,0)
        Nriga += 1
        stampa = New PointF(808.0, k1)
        StrDaScrivere = basCostanti.ConvertCoordinates(stampa, FirstPage, 96, 96)
        gr.DrawString(Dato(Nriga), font1, brush1, StrDaScrivere)

        '    Tipo:  C2   Posizione: (842,0; 314,0)
        Nriga += 1
        stampa = New PointF(842.0, k1)
        StrDaScrivere = basCostanti.ConvertCoordinates(stampa, FirstPage, 96, 96)
        gr.DrawString(Dato(Nriga), font1, brush1, StrDaScrivere)

        '    Tipo:  C2   Posizione: (877,0; 314,0)
        Nriga += 1
        stampa = New PointF(877.0, k1)
        StrDaScrivere = basCostanti.ConvertCoordinates(stampa, FirstPage, 96, 96)
        gr.DrawString(Dato(Nriga), font1, brush1, StrDaScrivere)

        '    Tipo:  C2   Posizione: (909,0; 314,0)
        Nriga += 1
        stampa = New PointF(909.0, k1)
        StrDaScrivere = basCostanti.ConvertCoordinates(stampa, FirstPage, 96, 96)
        gr.DrawString(Dato(Nriga), font1, brush1, StrDaScrivere)

        '    Tipo:  C2   Posizione: (945,0; 314,0)
        Nriga += 1
        ' Dato(61) is drawn at (945, 314) and closes row 3.
        stampa = New PointF(945.0, k1)
        StrDaScrivere = basCostanti.ConvertCoordinates(stampa, FirstPage, 96, 96)
        gr.DrawString(Dato(Nriga), font1, brush1, StrDaScrivere)

        '******************************* RIGA 341
        k1 = k1 + 27
        '    Tipo:  C2   Posizione: (67,0; 341,0)
        Nriga += 1
        ' From row 4 on, the row spacing drops to 27, so this row sits at 314 + 27 = 341. It holds
        ' Dato(62) to Dato(76).
        stampa = New PointF(67.0, k1)
        StrDaScrivere = basCostanti.ConvertCoordinates(stampa, FirstPage, 96, 96)
        gr.DrawString(Dato(Nriga), font1, brush1, StrDaScrivere)

        '    Tipo:  C2   Posizione: (102,0; 341,0)
        Nriga += 1
        stampa = New PointF(102.0, k1)
        StrDaScrivere = basCostanti.ConvertCoordinates(stampa, FirstPage, 96, 96)
        gr.DrawString(Dato(Nriga), font1, brush1, StrDaScrivere)

        '    Tipo:  C2   Posizione: (180,0; 341,0)
        Nriga += 1
        stampa = New PointF(180.0, k1)
        StrDaScrivere = basCostanti.ConvertCoordinates(stampa, FirstPage, 96, 96)
        gr.DrawString(Dato(Nriga), font1, brush1, StrDaScrivere)

        '    Tipo:  C3   Posizione: (270,0; 341,0)
        Nriga += 1
        stampa = New PointF(270.0, k1)
        StrDaScrivere = basCostanti.ConvertCoordinates(stampa, FirstPage, 96, 96)
        gr.DrawString(Dato(Nriga), font1, brush1, StrDaScrivere)

        '    Tipo:  C3/2   Posizione: (382,0; 341,0)
        Nriga += 1
        stampa = New PointF(382.0, k1)
        StrDaScrivere = basCostanti.ConvertCoordinates(stampa, FirstPage, 96, 96)
        gr.DrawString(Dato(Nriga), font1, brush1, StrDaScrivere)

        '    Tipo:  C2   Posizione: (406,0; 341,0)
        Nriga += 1
        stampa = New PointF(406.0, k1)
        StrDaScrivere = basCostanti.ConvertCoordinates(stampa, FirstPage, 96, 96)
        gr.DrawString(Dato(Nriga), font1, brush1, StrDaScrivere)

        '    Tipo:  C3   Posizione: (466,0; 341,0)
        Nriga += 1
        stampa = New PointF(466.0, k1)
        StrDaScrivere = basCostanti.ConvertCoordinates(stampa, FirstPage, 96, 96)
        gr.DrawString(Dato(Nriga), font1, brush1, StrDaScrivere)

        '    Tipo:  C3   Posizione: (568,0; 341,0)
        Nriga += 1
        stampa = New PointF(568.0, k1)
        StrDaScrivere = basCostanti.ConvertCoordinates(stampa, FirstPage, 96, 96)
        gr.DrawString(Dato(Nriga), font1, brush1, StrDaScrivere)

        '    Tipo:  C3/2   Posizione: (660,0; 341,0)
        Nriga += 1
        stampa = New PointF(660.0, k1)
        StrDaScrivere = basCostanti.ConvertCoordinates(stampa, FirstPage, 96, 96)
        gr.DrawString(Dato(Nriga), font1, brush1, StrDaScrivere)

        '    Tipo:  C3/2   Posizione: (730,0; 341,0)
        Nriga += 1
        stampa = New PointF(730.0, k1)
        StrDaScrivere = basCostanti.ConvertCoordinates(stampa, FirstPage, 96, 96)
        gr.DrawString(Dato(Nriga), font1, brush1, StrDaScrivere)

        '    Tipo:  C2   Posizione: (808,0; 341,0)
        Nriga += 1
        stampa = New PointF(808.0, k1)
        StrDaScrivere = basCostanti.ConvertCoordinates(stampa, FirstPage, 96, 96)
        gr.DrawString(Dato(Nriga), font1, brush1, StrDaScrivere)

        '    Tipo:  C2   Posizione: (842,0; 341,0)
        Nriga += 1
        stampa = New PointF(842.0, k1)
        StrDaScrivere = basCostanti.ConvertCoordinates(stampa, FirstPage, 96, 96)
        gr.DrawString(Dato(Nriga), font1, brush1, StrDaScrivere)

        '    Tipo:  C2   Posizione: (877,0; 341,0)
        Nriga += 1
        stampa = New PointF(877.0, k1)
        StrDaScrivere = basCostanti.ConvertCoordinates(stampa, FirstPage, 96, 96)
        gr.DrawString(Dato(Nriga), font1, brush1, StrDaScrivere)

        '    Tipo:  C2   Posizione: (909,0; 341,0)
        Nriga += 1
        stampa = New PointF(909.0, k1)
        StrDaScrivere = basCostanti.ConvertCoordinates(stampa, FirstPage, 96, 96)
        gr.DrawString(Dato(Nriga), font1, brush1, StrDaScrivere)

        '    Tipo:  C2   Posizione: (945,0; 341,0)
        Nriga += 1
        ' Dato(76) is drawn at (945, 341) and closes row 4.
        stampa = New PointF(945.0, k1)
        StrDaScrivere = basCostanti.ConvertCoordinates(stampa, FirstPage, 96, 96)
        gr.DrawString(Dato(Nriga), font1, brush1, StrDaScrivere)

        '******************************* RIGA 368
        k1 = k1 + 27
        '    Tipo:  C2   Posizione: (67,0; 368,0)
        Nriga += 1
        ' Row 5 is at y 368 and holds Dato(77) to Dato(91).
        stampa = New PointF(67.0, k1)
        StrDaScrivere = basCostanti.ConvertCoordinates(stampa, FirstPage, 96, 96)
        gr.DrawString(Dato(Nriga), font1, brush1, StrDaScrivere)

        '    Tipo:  C2   Posizione: (102,0; 368,0)
        Nriga += 1
        stampa = New PointF(102.0, k1)
        StrDaScrivere = basCostanti.ConvertCoordinates(stampa, FirstPage, 96, 96)
        gr.DrawString(Dato(Nriga), font1, brush1, StrDaScrivere)

        '    Tipo:  C2   Posizione: (180,0; 368,0)
        Nriga += 1
        stampa = New PointF(180.0, k1)
        StrDaScrivere = basCostanti.ConvertCoordinates(stampa, FirstPage, 96, 96)
        gr.DrawString(Dato(Nriga), font1, brush1, StrDaScrivere)

        '    Tipo:  C3   Posizione: (270,0; 368,0)
        Nriga += 1
        stampa = New PointF(270.0, k1)
        StrDaScrivere = basCostanti.ConvertCoordinates(stampa, FirstPage, 96, 96)
        gr.DrawString(Dato(Nriga), font1, brush1, StrDaScrivere)

        '    Tipo:  C3/2   Posizione: (382,0; 368,0)
        Nriga += 1
        stampa = New PointF(382.0, k1)
        StrDaScrivere = basCostanti.ConvertCoordinates(stampa, FirstPage, 96, 96)
        gr.DrawString(Dato(Nriga), font1, brush1, StrDaScrivere)

        '    Tipo:  C2   Posizione: (406,0; 368,0)
        Nriga += 1
        stampa = New PointF(406.0, k1)
        StrDaScrivere = basCostanti.ConvertCoordinates(stampa, FirstPage, 96, 96)
        gr.DrawString(Dato(Nriga), font1, brush1, StrDaScrivere)

        '    Tipo:  C3   Posizione: (466,0; 368,0)
        Nriga += 1
        stampa = New PointF(466.0, k1)
        StrDaScrivere = basCostanti.ConvertCoordinates(stampa, FirstPage, 96, 96)
        gr.DrawString(Dato(Nriga), font1, brush1, StrDaScrivere)

        '    Tipo:  C3   Posizione: (568,0; 368,0)
        Nriga += 1
        stampa = New PointF(568.0, k1)
        StrDaScrivere = basCostanti.ConvertCoordinates(stampa, FirstPage, 96, 96)
        gr.DrawString(Dato(Nriga), font1, brush1, StrDaScrivere)

        '    Tipo:  C3/2   Posizione: (660,0; 368,0)
        Nriga += 1
        ' Worked index for row 5, column 9 (x 660): 17 + 15 × 4 + 8 = 85, so Dato(85) is drawn
        ' here.
        stampa = New PointF(660.0, k1)
        StrDaScrivere = basCostanti.ConvertCoordinates(stampa, FirstPage, 96, 96)
        gr.DrawString(Dato(Nriga), font1, brush1, StrDaScrivere)

        '    Tipo:  C3/2   Posizione: (730,0; 368,0)
        Nriga += 1
        stampa = New PointF(730.0, k1)
        StrDaScrivere = basCostanti.ConvertCoordinates(stampa, FirstPage, 96, 96)
        gr.DrawString(Dato(Nriga), font1, brush1, StrDaScrivere)

        '    Tipo:  C2   Posizione: (808,0; 368,0)
        Nriga += 1
        stampa = New PointF(808.0, k1)
        StrDaScrivere = basCostanti.ConvertCoordinates(stampa, FirstPage, 96, 96)
        gr.DrawString(Dato(Nriga), font1, brush1, StrDaScrivere)

        '    Tipo:  C2   Posizione: (842,0; 368,0)
        Nriga += 1
        stampa = New PointF(842.0, k1)
        StrDaScrivere = basCostanti.ConvertCoordinates(stampa, FirstPage, 96, 96)
        gr.DrawString(Dato(Nriga), font1, brush1, StrDaScrivere)

        '    Tipo:  C2   Posizione: (877,0; 368,0)
        Nriga += 1
        stampa = New PointF(877.0, k1)
        StrDaScrivere = basCostanti.ConvertCoordinates(stampa, FirstPage, 96, 96)
        gr.DrawString(Dato(Nriga), font1, brush1, StrDaScrivere)

        '    Tipo:  C2   Posizione: (909,0; 368,0)
        Nriga += 1
        stampa = New PointF(909.0, k1)
        StrDaScrivere = basCostanti.ConvertCoordinates(stampa, FirstPage, 96, 96)
        gr.DrawString(Dato(Nriga), font1, brush1, StrDaScrivere)

        '    Tipo:  C2   Posizione: (945,0; 368,0)
        Nriga += 1
        ' Dato(91) is drawn at (945, 368) and closes row 5.
        stampa = New PointF(945.0, k1)
        StrDaScrivere = basCostanti.ConvertCoordinates(stampa, FirstPage, 96, 96)
        gr.DrawString(Dato(Nriga), font1, brush1, StrDaScrivere)

        '******************************* RIGA 395
        k1 = k1 + 27
        '    Tipo:  C2   Posizione: (67,0; 395,0)
        Nriga += 1
        ' Row 6 is at y 395 and holds Dato(92) to Dato(106).
        stampa = New PointF(67.0, k1)
        StrDaScrivere = basCostanti.ConvertCoordinates(stampa, FirstPage, 96, 96)
        gr.DrawString(Dato(Nriga), font1, brush1, StrDaScrivere)

        '    Tipo:  C2   Posizione: (102,0; 395,0)
        Nriga += 1
        stampa = New PointF(102.0, k1)
        StrDaScrivere = basCostanti.ConvertCoordinates(stampa, FirstPage, 96, 96)
        gr.DrawString(Dato(Nriga), font1, brush1, StrDaScrivere)

        '    Tipo:  C2   Posizione: (180,0; 395,0)
        Nriga += 1
        stampa = New PointF(180.0, k1)
        StrDaScrivere = basCostanti.ConvertCoordinates(stampa, FirstPage, 96, 96)
        gr.DrawString(Dato(Nriga), font1, brush1, StrDaScrivere)

        '    Tipo:  C3   Posizione: (270,0; 395,0)
        Nriga += 1
        stampa = New PointF(270.0, k1)
        StrDaScrivere = basCostanti.ConvertCoordinates(stampa, FirstPage, 96, 96)
        gr.DrawString(Dato(Nriga), font1, brush1, StrDaScrivere)

        '    Tipo:  C3/2   Posizione: (382,0; 395,0)
        Nriga += 1
        stampa = New PointF(382.0, k1)
        StrDaScrivere = basCostanti.ConvertCoordinates(stampa, FirstPage, 96, 96)
        gr.DrawString(Dato(Nriga), font1, brush1, StrDaScrivere)

        '    Tipo:  C2   Posizione: (406,0; 395,0)
        Nriga += 1
        stampa = New PointF(406.0, k1)
        StrDaScrivere = basCostanti.ConvertCoordinates(stampa, FirstPage, 96, 96)
        gr.DrawString(Dato(Nriga), font1, brush1, StrDaScrivere)

        '    Tipo:  C3   Posizione: (466,0; 395,0)
        Nriga += 1
        stampa = New PointF(466.0, k1)
        StrDaScrivere = basCostanti.ConvertCoordinates(stampa, FirstPage, 96, 96)
        gr.DrawString(Dato(Nriga), font1, brush1, StrDaScrivere)

        '    Tipo:  C3   Posizione: (568,0; 395,0)
        Nriga += 1
        stampa = New PointF(568.0, k1)
        StrDaScrivere = basCostanti.ConvertCoordinates(stampa, FirstPage, 96, 96)
        gr.DrawString(Dato(Nriga), font1, brush1, StrDaScrivere)

        '    Tipo:  C3/2   Posizione: (660,0; 395,0)
        Nriga += 1
        stampa = New PointF(660.0, k1)
        StrDaScrivere = basCostanti.ConvertCoordinates(stampa, FirstPage, 96, 96)
        gr.DrawString(Dato(Nriga), font1, brush1, StrDaScrivere)

        '    Tipo:  C3/2   Posizione: (730,0; 395,0)
        Nriga += 1
        stampa = New PointF(730.0, k1)
        StrDaScrivere = basCostanti.ConvertCoordinates(stampa, FirstPage, 96, 96)
        gr.DrawString(Dato(Nriga), font1, brush1, StrDaScrivere)

        '    Tipo:  C2   Posizione: (808,0; 395,0)
        Nriga += 1
        stampa = New PointF(808.0, k1)
        StrDaScrivere = basCostanti.ConvertCoordinates(stampa, FirstPage, 96, 96)
        gr.DrawString(Dato(Nriga), font1, brush1, StrDaScrivere)

        '    Tipo:  C2   Posizione: (842,0; 395,0)
        Nriga += 1
        stampa = New PointF(842.0, k1)
        StrDaScrivere = basCostanti.ConvertCoordinates(stampa, FirstPage, 96, 96)
        gr.DrawString(Dato(Nriga), font1, brush1, StrDaScrivere)

        '    Tipo:  C2   Posizione: (877,0; 395,0)
        Nriga += 1
        stampa = New PointF(877.0, k1)
        StrDaScrivere = basCostanti.ConvertCoordinates(stampa, FirstPage, 96, 96)
        gr.DrawString(Dato(Nriga), font1, brush1, StrDaScrivere)

        '    Tipo:  C2   Posizione: (909,0; 395,0)
        Nriga += 1
        stampa = New PointF(909.0, k1)
        StrDaScrivere = basCostanti.ConvertCoordinates(stampa, FirstPage, 96, 96)
        gr.DrawString(Dato(Nriga), font1, brush1, StrDaScrivere)

        '    Tipo:  C2   Posizione: (945,0; 395,0)
        Nriga += 1
        ' Dato(106) is drawn at (945, 395) and closes row 6.
        stampa = New PointF(945.0, k1)
        StrDaScrivere = basCostanti.ConvertCoordinates(stampa, FirstPage, 96, 96)
        gr.DrawString(Dato(Nriga), font1, brush1, StrDaScrivere)

        '******************************* RIGA 422
        k1 = k1 + 27
        '    Tipo:  C2   Posizione: (67,0; 422,0)
        Nriga += 1
        ' Row 7 is at y 422 and holds Dato(107) to Dato(121).
        stampa = New PointF(67.0, k1)
        StrDaScrivere = basCostanti.ConvertCoordinates(stampa, FirstPage, 96, 96)
        gr.DrawString(Dato(Nriga), font1, brush1, StrDaScrivere)

        '    Tipo:  C2   Posizione: (102,0; 422,0)
        Nriga += 1
        stampa = New PointF(102.0, k1)
        StrDaScrivere = basCostanti.ConvertCoordinates(stampa, FirstPage, 96, 96)
        gr.DrawString(Dato(Nriga), font1, brush1, StrDaScrivere)

        '    Tipo:  C2   Posizione: (180,0; 422,0)
        Nriga += 1
        stampa = New PointF(180.0, k1)
        StrDaScrivere = basCostanti.ConvertCoordinates(stampa, FirstPage, 96, 96)
        gr.DrawString(Dato(Nriga), font1, brush1, StrDaScrivere)

        '    Tipo:  C3   Posizione: (270,0; 422,0)
        Nriga += 1
        stampa = New PointF(270.0, k1)
        StrDaScrivere = basCostanti.ConvertCoordinates(stampa, FirstPage, 96, 96)
        gr.DrawString(Dato(Nriga), font1, brush1, StrDaScrivere)

        '    Tipo:  C3/2   Posizione: (382,0; 422,0)
        Nriga += 1
        stampa = New PointF(382.0, k1)
        StrDaScrivere = basCostanti.ConvertCoordinates(stampa, FirstPage, 96, 96)
        gr.DrawString(Dato(Nriga), font1, brush1, StrDaScrivere)

        '    Tipo:  C2   Posizione: (406,0; 422,0)
        Nriga += 1
        stampa = New PointF(406.0, k1)
        StrDaScrivere = basCostanti.ConvertCoordinates(stampa, FirstPage, 96, 96)
        gr.DrawString(Dato(Nriga), font1, brush1, StrDaScrivere)

        '    Tipo:  C3   Posizione: (466,0; 422,0)
        Nriga += 1
        stampa = New PointF(466.0, k1)
        StrDaScrivere = basCostanti.ConvertCoordinates(stampa, FirstPage, 96, 96)
        gr.DrawString(Dato(Nriga), font1, brush1, StrDaScrivere)

        '    Tipo:  C3   Posizione: (568,0; 422,0)
        Nriga += 1
        ' Row 7, column 8 (x 568) is Dato(114), from 107 + 7.
        stampa = New PointF(568.0, k1)
        StrDaScrivere = basCostanti.ConvertCoordinates(stampa, FirstPage, 96, 96)
        gr.DrawString(Dato(Nriga), font1, brush1, StrDaScrivere)

        '    Tipo:  C3/2   Posizione: (660,0; 422,0)
        Nriga += 1
        stampa = New PointF(660.0, k1)
        StrDaScrivere = basCostanti.ConvertCoordinates(stampa, FirstPage, 96, 96)
        gr.DrawString(Dato(Nriga), font1, brush1, StrDaScrivere)

        '    Tipo:  C3/2   Posizione: (730,0; 422,0)
        Nriga += 1
        stampa = New PointF(730.0, k1)
        StrDaScrivere = basCostanti.ConvertCoordinates(stampa, FirstPage, 96, 96)
        gr.DrawString(Dato(Nriga), font1, brush1, StrDaScrivere)

        '    Tipo:  C2   Posizione: (808,0; 422,0)
        Nriga += 1
        stampa = New PointF(808.0, k1)
        StrDaScrivere = basCostanti.ConvertCoordinates(stampa, FirstPage, 96, 96)
        gr.DrawString(Dato(Nriga), font1, brush1, StrDaScrivere)

        '    Tipo:  C2   Posizione: (842,0; 422,0)
        Nriga += 1
        stampa = New PointF(842.0, k1)
        StrDaScrivere = basCostanti.ConvertCoordinates(stampa, FirstPage, 96, 96)
        gr.DrawString(Dato(Nriga), font1, brush1, StrDaScrivere)

        '    Tipo:  C2   Posizione: (877,0; 422,0)
        Nriga += 1
        stampa = New PointF(877.0, k1)
        StrDaScrivere = basCostanti.ConvertCoordinates(stampa, FirstPage, 96, 96)
        gr.DrawString(Dato(Nriga), font1, brush1, StrDaScrivere)

        '    Tipo:  C2   Posizione: (909,0; 422,0)
        Nriga += 1
        stampa = New PointF(909.0, k1)
        StrDaScrivere = basCostanti.ConvertCoordinates(stampa, FirstPage, 96, 96)
        gr.DrawString(Dato(Nriga), font1, brush1, StrDaScrivere)

        '    Tipo:  C2   Posizione: (945,0; 422,0)
        Nriga += 1
        ' Dato(121) is drawn at (945, 422) and closes row 7.
        stampa = New PointF(945.0, k1)
        StrDaScrivere = basCostanti.ConvertCoordinates(stampa, FirstPage, 96, 96)
        gr.DrawString(Dato(Nriga), font1, brush1, StrDaScrivere)

        '******************************* RIGA 449
        k1 = k1 + 27
        '    Tipo:  C2   Posizione: (67,0; 449,0)
        Nriga += 1
        ' Row 8 is at y 449 and holds Dato(122) to Dato(136).
        stampa = New PointF(67.0, k1)
        StrDaScrivere = basCostanti.ConvertCoordinates(stampa, FirstPage, 96, 96)
        gr.DrawString(Dato(Nriga), font1, brush1, StrDaScrivere)

        '    Tipo:  C2   Posizione: (102,0; 449,0)
        Nriga += 1
        stampa = New PointF(102.0, k1)
        StrDaScrivere = basCostanti.ConvertCoordinates(stampa, FirstPage, 96, 96)
        gr.DrawString(Dato(Nriga), font1, brush1, StrDaScrivere)

        '    Tipo:  C2   Posizione: (180,0; 449,0)
        Nriga += 1
        stampa = New PointF(180.0, k1)
        StrDaScrivere = basCostanti.ConvertCoordinates(stampa, FirstPage, 96, 96)
        gr.DrawString(Dato(Nriga), font1, brush1, StrDaScrivere)

        '    Tipo:  C3   Posizione: (270,0; 449,0)
        Nriga += 1
        stampa = New PointF(270.0, k1)
        StrDaScrivere = basCostanti.ConvertCoordinates(stampa, FirstPage, 96, 96)
        gr.DrawString(Dato(Nriga), font1, brush1, StrDaScrivere)

        '    Tipo:  C3/2   Posizione: (382,0; 449,0)
        Nriga += 1
        stampa = New PointF(382.0, k1)
        StrDaScrivere = basCostanti.ConvertCoordinates(stampa, FirstPage, 96, 96)
        gr.DrawString(Dato(Nriga), font1, brush1, StrDaScrivere)

        '    Tipo:  C2   Posizione: (406,0; 449,0)
        Nriga += 1
        stampa = New PointF(406.0, k1)
        StrDaScrivere = basCostanti.ConvertCoordinates(stampa, FirstPage, 96, 96)
        gr.DrawString(Dato(Nriga), font1, brush1, StrDaScrivere)

        '    Tipo:  C3   Posizione: (466,0; 449,0)
        Nriga += 1
        stampa = New PointF(466.0, k1)
        StrDaScrivere = basCostanti.ConvertCoordinates(stampa, FirstPage, 96, 96)
        gr.DrawString(Dato(Nriga), font1, brush1, StrDaScrivere)

        '    Tipo:  C3   Posizione: (568,0; 449,0)
        Nriga += 1
        stampa = New PointF(568.0, k1)
        StrDaScrivere = basCostanti.ConvertCoordinates(stampa, FirstPage, 96, 96)
        gr.DrawString(Dato(Nriga), font1, brush1, StrDaScrivere)

        '    Tipo:  C3/2   Posizione: (660,0; 449,0)
        Nriga += 1
        stampa = New PointF(660.0, k1)
        StrDaScrivere = basCostanti.ConvertCoordinates(stampa, FirstPage, 96, 96)
        gr.DrawString(Dato(Nriga), font1, brush1, StrDaScrivere)

        '    Tipo:  C3/2   Posizione: (730,0; 449,0)
        Nriga += 1
        stampa = New PointF(730.0, k1)
        StrDaScrivere = basCostanti.ConvertCoordinates(stampa, FirstPage, 96, 96)
        gr.DrawString(Dato(Nriga), font1, brush1, StrDaScrivere)

        '    Tipo:  C2   Posizione: (808,0; 449,0)
        Nriga += 1
        stampa = New PointF(808.0, k1)
        StrDaScrivere = basCostanti.ConvertCoordinates(stampa, FirstPage, 96, 96)
        gr.DrawString(Dato(Nriga), font1, brush1, StrDaScrivere)

        '    Tipo:  C2   Posizione: (842,0; 449,0)
        Nriga += 1
        ' Row 8, column 12 (x 842) is Dato(133), from 17 + 15 × 7 + 11.
        stampa = New PointF(842.0, k1)
        StrDaScrivere = basCostanti.ConvertCoordinates(stampa, FirstPage, 96, 96)
        gr.DrawString(Dato(Nriga), font1, brush1, StrDaScrivere)

        '    Tipo:  C2   Posizione: (877,0; 449,0)
        Nriga += 1
        stampa = New PointF(877.0, k1)
        StrDaScrivere = basCostanti.ConvertCoordinates(stampa, FirstPage, 96, 96)
        gr.DrawString(Dato(Nriga), font1, brush1, StrDaScrivere)

        '    Tipo:  C2   Posizione: (909,0; 449,0)
        Nriga += 1
        stampa = New PointF(909.0, k1)
        StrDaScrivere = basCostanti.ConvertCoordinates(stampa, FirstPage, 96, 96)
        gr.DrawString(Dato(Nriga), font1, brush1, StrDaScrivere)

        '    Tipo:  C2   Posizione: (945,0; 449,0)
        Nriga += 1
        stampa = New PointF(945.0, k1)
        StrDaScrivere = basCostanti.ConvertCoordinates(stampa, FirstPage, 96, 96)
        gr.DrawString(Dato(Nriga), font1, brush1, StrDaScrivere)

        '******************************* RIGA 476
        k1 = k1 + 27
        '    Tipo:  C2   Posizione: (67,0; 476,0)
        Nriga += 1
        ' Row 9 is at y 476, which is 254 + 2 × 30 + 6 × 27. It holds Dato(137) to Dato(151).
        stampa = New PointF(67.0, k1)
        StrDaScrivere = basCostanti.ConvertCoordinates(stampa, FirstPage, 96, 96)
        gr.DrawString(Dato(Nriga), font1, brush1, StrDaScrivere)

        '    Tipo:  C2   Posizione: (102,0; 476,0)
        Nriga += 1
        stampa = New PointF(102.0, k1)
        StrDaScrivere = basCostanti.ConvertCoordinates(stampa, FirstPage, 96, 96)
        gr.DrawString(Dato(Nriga), font1, brush1, StrDaScrivere)

        '    Tipo:  C2   Posizione: (180,0; 476,0)
        Nriga += 1
        stampa = New PointF(180.0, k1)
        StrDaScrivere = basCostanti.ConvertCoordinates(stampa, FirstPage, 96, 96)
        gr.DrawString(Dato(Nriga), font1, brush1, StrDaScrivere)

        '    Tipo:  C3   Posizione: (270,0; 476,0)
        Nriga += 1
        stampa = New PointF(270.0, k1)
        StrDaScrivere = basCostanti.ConvertCoordinates(stampa, FirstPage, 96, 96)
        gr.DrawString(Dato(Nriga), font1, brush1, StrDaScrivere)

        '    Tipo:  C3/2   Posizione: (382,0; 476,0)
        Nriga += 1
        stampa = New PointF(382.0, k1)
        StrDaScrivere = basCostanti.ConvertCoordinates(stampa, FirstPage, 96, 96)
        gr.DrawString(Dato(Nriga), font1, brush1, StrDaScrivere)

        '    Tipo:  C2   Posizione: (406,0; 476,0)
        Nriga += 1
        stampa = New PointF(406.0, k1)
        StrDaScrivere = basCostanti.ConvertCoordinates(stampa, FirstPage, 96, 96)
        gr.DrawString(Dato(Nriga), font1, brush1, StrDaScrivere)

        '    Tipo:  C3   Posizione: (466,0; 476,0)
        Nriga += 1
        stampa = New PointF(466.0, k1)
        StrDaScrivere = basCostanti.ConvertCoordinates(stampa, FirstPage, 96, 96)
        gr.DrawString(Dato(Nriga), font1, brush1, StrDaScrivere)

        '    Tipo:  C3   Posizione: (568,0; 476,0)
        Nriga += 1
        stampa = New PointF(568.0, k1)
        StrDaScrivere = basCostanti.ConvertCoordinates(stampa, FirstPage, 96, 96)
        gr.DrawString(Dato(Nriga), font1, brush1, StrDaScrivere)

        '    Tipo:  C3/2   Posizione: (660,0; 476,0)
        Nriga += 1
        stampa = New PointF(660.0, k1)
        StrDaScrivere = basCostanti.ConvertCoordinates(stampa, FirstPage, 96, 96)
        gr.DrawString(Dato(Nriga), font1, brush1, StrDaScrivere)

        '    Tipo:  C3/2   Posizione: (730,0; 476,0)
        Nriga += 1
        stampa = New PointF(730.0, k1)
        StrDaScrivere = basCostanti.ConvertCoordinates(stampa, FirstPage, 96, 96)
        gr.DrawString(Dato(Nriga), font1, brush1, StrDaScrivere)

        '    Tipo:  C2   Posizione: (808,0; 476,0)
        Nriga += 1
        stampa = New PointF(808.0, k1)
        StrDaScrivere = basCostanti.ConvertCoordinates(stampa, FirstPage, 96, 96)
        gr.DrawString(Dato(Nriga), font1, brush1, StrDaScrivere)

        '    Tipo:  C2   Posizione: (842,0; 476,0)
        Nriga += 1
        stampa = New PointF(842.0, k1)
        StrDaScrivere = basCostanti.ConvertCoordinates(stampa, FirstPage, 96, 96)
        gr.DrawString(Dato(Nriga), font1, brush1, StrDaScrivere)

        '    Tipo:  C2   Posizione: (877,0; 476,0)
        Nriga += 1
        stampa = New PointF(877.0, k1)
        StrDaScrivere = basCostanti.ConvertCoordinates(stampa, FirstPage, 96, 96)
        gr.DrawString(Dato(Nriga), font1, brush1, StrDaScrivere)

        '    Tipo:  C2   Posizione: (909,0; 476,0)
        Nriga += 1
        stampa = New PointF(909.0, k1)
        StrDaScrivere = basCostanti.ConvertCoordinates(stampa, FirstPage, 96, 96)
        gr.DrawString(Dato(Nriga), font1, brush1, StrDaScrivere)

        '    Tipo:  C2   Posizione: (945,0; 476,0)
        Nriga += 1
        ' Dato(151) is drawn at (945, 476). It is the last detail box; nine rows of 15 account for
        ' the 135 elements from 17 to 151.
        stampa = New PointF(945.0, k1)
        StrDaScrivere = basCostanti.ConvertCoordinates(stampa, FirstPage, 96, 96)
        gr.DrawString(Dato(Nriga), font1, brush1, StrDaScrivere)



        ' Nriga becomes 152, the highest index read. A Dato array whose upper bound is below 152
        ' raises an error here or earlier and goes to the handler.
        Nriga += 1
        ' This field uses a literal y of 536 instead of k1, so it stays put even if the row
        ' spacing above changes. Its x of 270 matches detail column 4.
        stampa = New PointF(270.0, 536)
        StrDaScrivere = basCostanti.ConvertCoordinates(stampa, FirstPage, 96, 96)
        gr.DrawString(Dato(Nriga), font1, brush1, StrDaScrivere)
        ' This step commits everything drawn through gr onto the chosen page's foreground. It has
        ' to come before SalvaFile, or the saved document would lack the filled values.
        gr.AddToPageForeground(FirstPage)
        ' The filled document is written out by SalvaFile, while the processor is still open.
        ' RilasciaRisorse must therefore follow this call, not precede it.
        SalvaFile(TemplateDoc)
        ' This call releases the processor, the graphics object and the font created above. The
        ' brush is not included.
        RilasciaRisorse(TemplateDoc, gr, font1)

        ' This exit keeps the normal path from falling through into the error label below.
        Exit Sub
' Error label for the On Error GoTo above, reached from any failing statement after the guards.
CreaIntra1Allegato2Err:
        ' GestioneERRORE receives the error number, description and a location tag; the final
        ' False is passed as given. Any answer other than "N" resumes at the statement after the
        ' failing one. Drawing then carries on and the file can still be saved with that field
        ' missing.
        If GestioneERRORE(Err.Number, Err.Description, "DLLStampaModello - CreaIntra1Allegato2", False) <> "N" Then Resume Next
        ' When GestioneERRORE answers "N", the mouse cursor is put back to the default before the
        ' method stops.
        Cursor.Current = Cursors.Default()
        ' Resources are released on the stopping path too, and nothing is saved. After this the
        ' method reaches End Sub.
        RilasciaRisorse(TemplateDoc, gr, font1)
    End Sub

End Class
