' Fills in two Italian INTRA customs attachment forms by stamping text onto PDF templates with the
' DevExpress PDF library, one public method per form. Each method follows the same path: check
' that the key cells of its Dato array hold text, load a template from PathModelli, draw each cell
' at a fixed position on the last page, add the drawing to the page foreground, then hand the
' document to SalvaFile and free it with RilasciaRisorse. Positions are written as x,y pairs and
' passed through ConvertCoordinates with 96 and 96 before drawing. Any runtime error goes to the
' method's Errore label, where GestioneERRORE decides whether to resume or abandon.
Imports DevExpress.Pdf

Partial Public Class clsCreaModelliDev

    ''' <summary>
    ''' Draws cells 1 to 70 of Dato onto the INTRA-1 template, so Dato must reach at least index 70;
    ''' index 0 is never read. Cells 1 to 16 form one header line, and cells 17 to 70 form a grid of
    ''' nine rows by six columns.
    ''' </summary>
    Public Sub CreaIntra1Allegato6(ByVal Dato() As String)
        ' From here on, any runtime error jumps to Errore, including an index past the end of a
        ' Dato array that is too short.
        On Error GoTo Errore
        ' Cell 17 is the first cell of the first grid row, and it acts as the signal that the form
        ' has content; without it no file is produced.
        If Dato(17) Is Nothing Then Exit Sub
        ' Len of a Nothing string is 0 in VB, so this line alone also covers the Nothing case
        ' tested above.
        If Len(Dato(17)) = 0 Then Exit Sub
        'Dichiarazione della variabile del documento PDF
        Dim Documento As PdfDocumentProcessor
        ' Both objects are declared before the first statement that can fail, so the error handler
        ' can pass them to RilasciaRisorse even when loading stops partway.
        Dim Graphics As PdfGraphics
        'Inizializzazione della variabile del documento PDF
        Documento = New PdfDocumentProcessor
        ' The template file is expected directly inside the PathModelli folder; if it is missing,
        ' LoadDocument raises an error and control goes to Errore.
        Documento.LoadDocument(PathModelli & "\Allegato 13 Mod. INTRA-1 Sexies.pdf")
        'Crea una variabile interna al documento PDF per aggiungere testo
        Graphics = Documento.CreateGraphics
        'Prendo la pagina su cui stampare
        Dim Pagine As System.Collections.Generic.IList(Of PdfPage) = Documento.Document.Pages
        Dim pagina As PdfPage
        ' Text is placed only on the last page of the template, so a one-page template gets it on
        ' its only page.
        pagina = Pagine(Pagine.Count - 1)
        'Dichiarazione dei colori e stili del carattere da utilizzare
        Dim PennaNera As System.Drawing.SolidBrush = CType(System.Drawing.Brushes.Black, System.Drawing.SolidBrush)
        ' Lucida Console is monospaced, so characters of equal count take equal width; this font
        ' object is one of the resources given to RilasciaRisorse at the end.
        Dim CarattereStampa As New System.Drawing.Font("Lucida Console", 8, FontStyle.Regular)
        'Dichiarazione delle variabili di tipo punto da utilizzare in seguito per settare la stampa nelle coordinate prestabilite
        Dim Punto As New System.Drawing.PointF
        Dim Coordinate As New System.Drawing.PointF
        'Definzione generica delle variabili da utilizzare
        Dim y As Short, x As Short
        ' i holds the Dato index of the field being drawn, and x and y hold its position before
        ' conversion; both are Short, which is enough for page positions in the hundreds.
        Dim i As Short
        'Dato 1: numero
        i = 1
        ' All sixteen header fields share this y of 155, and only x changes between them.
        y = 155
        x = 239
        Punto = New System.Drawing.PointF(x, y)
        ' The point is given in 96-per-inch units, and ConvertCoordinates receives 96 horizontal
        ' and 96 vertical along with the page, returning the point that DrawString uses on that
        ' page.
        Coordinate = ConvertCoordinates(Punto, pagina, 96, 96)
        Graphics.DrawString(Dato(i), CarattereStampa, PennaNera, Coordinate)
        'Dato 2: serie
        i = 2
        y = 155
        x = 254
        Punto = New System.Drawing.PointF(x, y)
        Coordinate = ConvertCoordinates(Punto, pagina, 96, 96)
        Graphics.DrawString(Dato(i), CarattereStampa, PennaNera, Coordinate)
        'dato 3: check
        i = 3
        y = 155
        x = 340
        Punto = New System.Drawing.PointF(x, y)
        Coordinate = ConvertCoordinates(Punto, pagina, 96, 96)
        Graphics.DrawString(Dato(i), CarattereStampa, PennaNera, Coordinate)
        'dato 4: check
        i = 4
        y = 155
        x = 409
        Punto = New System.Drawing.PointF(x, y)
        Coordinate = ConvertCoordinates(Punto, pagina, 96, 96)
        Graphics.DrawString(Dato(i), CarattereStampa, PennaNera, Coordinate)
        'dato 5: check
        i = 5
        y = 155
        x = 424
        Punto = New System.Drawing.PointF(x, y)
        Coordinate = ConvertCoordinates(Punto, pagina, 96, 96)
        Graphics.DrawString(Dato(i), CarattereStampa, PennaNera, Coordinate)
        'Dato 6-7-8-9-10: data
        y = 155
        x = 521
        'dato 6
        i = 6
        Punto = New System.Drawing.PointF(x, y)
        Coordinate = ConvertCoordinates(Punto, pagina, 96, 96)
        Graphics.DrawString(Dato(i), CarattereStampa, PennaNera, Coordinate)
        'dato 7
        x = x + 13
        ' The step here is 13, so cells 6 to 12 land at x 521, 534, 547, 560, 573, 586 and 599.
        i = 7
        Punto = New System.Drawing.PointF(x, y)
        Coordinate = ConvertCoordinates(Punto, pagina, 96, 96)
        Graphics.DrawString(Dato(i), CarattereStampa, PennaNera, Coordinate)
        'dato 8
        x = x + 13
        i = 8
        Punto = New System.Drawing.PointF(x, y)
        Coordinate = ConvertCoordinates(Punto, pagina, 96, 96)
        Graphics.DrawString(Dato(i), CarattereStampa, PennaNera, Coordinate)
        'dato 9
        x = x + 13
        i = 9
        Punto = New System.Drawing.PointF(x, y)
        Coordinate = ConvertCoordinates(Punto, pagina, 96, 96)
        Graphics.DrawString(Dato(i), CarattereStampa, PennaNera, Coordinate)
        'dato 10
        x = x + 13
        i = 10
        Punto = New System.Drawing.PointF(x, y)
        Coordinate = ConvertCoordinates(Punto, pagina, 96, 96)
        Graphics.DrawString(Dato(i), CarattereStampa, PennaNera, Coordinate)
        'dato 11
        x = x + 13
        i = 11
        Punto = New System.Drawing.PointF(x, y)
        Coordinate = ConvertCoordinates(Punto, pagina, 96, 96)
        Graphics.DrawString(Dato(i), CarattereStampa, PennaNera, Coordinate)
        'dato 12
        x = x + 13
        i = 12
        Punto = New System.Drawing.PointF(x, y)
        Coordinate = ConvertCoordinates(Punto, pagina, 96, 96)
        Graphics.DrawString(Dato(i), CarattereStampa, PennaNera, Coordinate)
        'dato 13
        x = x + 14
        ' The step widens to 14 from cell 13, giving x 613, 627, 641 and 655 for cells 13 to 16.
        i = 13
        Punto = New System.Drawing.PointF(x, y)
        Coordinate = ConvertCoordinates(Punto, pagina, 96, 96)
        Graphics.DrawString(Dato(i), CarattereStampa, PennaNera, Coordinate)
        'dato 14
        x = x + 14
        i = 14
        Punto = New System.Drawing.PointF(x, y)
        Coordinate = ConvertCoordinates(Punto, pagina, 96, 96)
        Graphics.DrawString(Dato(i), CarattereStampa, PennaNera, Coordinate)
        'dato 15
        x = x + 14
        i = 15
        Punto = New System.Drawing.PointF(x, y)
        Coordinate = ConvertCoordinates(Punto, pagina, 96, 96)
        Graphics.DrawString(Dato(i), CarattereStampa, PennaNera, Coordinate)
        'dato 16
        x = x + 14
        i = 16
        Punto = New System.Drawing.PointF(x, y)
        Coordinate = ConvertCoordinates(Punto, pagina, 96, 96)
        Graphics.DrawString(Dato(i), CarattereStampa, PennaNera, Coordinate)
        'dato 17: cognome

        'prima riga

        y = 250

        ' The grid holds nine rows of six cells: in row r counted from 0 and column c counted from
        ' 0, the index is 17 plus 6 times r plus c, so row 3 column 2 is cell 37. The first row
        ' sits at y 250.
        i = 17
        ' Every row reuses these six column positions: 272, 306, 328, 422, 476 and 508.
        x = 272
        Punto = New System.Drawing.PointF(x, y)
        Coordinate = ConvertCoordinates(Punto, pagina, 96, 96)
        Graphics.DrawString(Dato(i), CarattereStampa, PennaNera, Coordinate)

        i = 18
        x = 306
        Punto = New System.Drawing.PointF(x, y)
        Coordinate = ConvertCoordinates(Punto, pagina, 96, 96)
        Graphics.DrawString(Dato(i), CarattereStampa, PennaNera, Coordinate)

        i = 19
        x = 328
        Punto = New System.Drawing.PointF(x, y)
        Coordinate = ConvertCoordinates(Punto, pagina, 96, 96)
        Graphics.DrawString(Dato(i), CarattereStampa, PennaNera, Coordinate)

        i = 20
        x = 422
        Punto = New System.Drawing.PointF(x, y)
        Coordinate = ConvertCoordinates(Punto, pagina, 96, 96)
        Graphics.DrawString(Dato(i), CarattereStampa, PennaNera, Coordinate)

        i = 21
        x = 476
        Punto = New System.Drawing.PointF(x, y)
        Coordinate = ConvertCoordinates(Punto, pagina, 96, 96)
        Graphics.DrawString(Dato(i), CarattereStampa, PennaNera, Coordinate)

        i = 22
        x = 508
        Punto = New System.Drawing.PointF(x, y)
        Coordinate = ConvertCoordinates(Punto, pagina, 96, 96)
        Graphics.DrawString(Dato(i), CarattereStampa, PennaNera, Coordinate)

        'seconda riga

        y = y + 20

        ' The second row is 20 lower than the first, at y 270, and holds cells 23 to 28.
        i = 23
        x = 272
        Punto = New System.Drawing.PointF(x, y)
        Coordinate = ConvertCoordinates(Punto, pagina, 96, 96)
        Graphics.DrawString(Dato(i), CarattereStampa, PennaNera, Coordinate)

        i = 24
        x = 306
        Punto = New System.Drawing.PointF(x, y)
        Coordinate = ConvertCoordinates(Punto, pagina, 96, 96)
        Graphics.DrawString(Dato(i), CarattereStampa, PennaNera, Coordinate)

        i = 25
        x = 328
        Punto = New System.Drawing.PointF(x, y)
        Coordinate = ConvertCoordinates(Punto, pagina, 96, 96)
        Graphics.DrawString(Dato(i), CarattereStampa, PennaNera, Coordinate)

        i = 26
        x = 422
        Punto = New System.Drawing.PointF(x, y)
        Coordinate = ConvertCoordinates(Punto, pagina, 96, 96)
        Graphics.DrawString(Dato(i), CarattereStampa, PennaNera, Coordinate)

        i = 27
        x = 476
        Punto = New System.Drawing.PointF(x, y)
        Coordinate = ConvertCoordinates(Punto, pagina, 96, 96)
        Graphics.DrawString(Dato(i), CarattereStampa, PennaNera, Coordinate)

        i = 28
        x = 508
        Punto = New System.Drawing.PointF(x, y)
        Coordinate = ConvertCoordinates(Punto, pagina, 96, 96)
        Graphics.DrawString(Dato(i), CarattereStampa, PennaNera, Coordinate)

        'terza riga

        y = y + 20

        ' The third row is at y 290, holding cells 29 to 34.
        i = 29
        x = 272
        Punto = New System.Drawing.PointF(x, y)
        Coordinate = ConvertCoordinates(Punto, pagina, 96, 96)
        Graphics.DrawString(Dato(i), CarattereStampa, PennaNera, Coordinate)

        i = 30
        x = 306
        Punto = New System.Drawing.PointF(x, y)
        Coordinate = ConvertCoordinates(Punto, pagina, 96, 96)
        Graphics.DrawString(Dato(i), CarattereStampa, PennaNera, Coordinate)

        i = 31
        x = 328
        Punto = New System.Drawing.PointF(x, y)
        Coordinate = ConvertCoordinates(Punto, pagina, 96, 96)
        Graphics.DrawString(Dato(i), CarattereStampa, PennaNera, Coordinate)

        i = 32
        x = 422
        Punto = New System.Drawing.PointF(x, y)
        Coordinate = ConvertCoordinates(Punto, pagina, 96, 96)
        Graphics.DrawString(Dato(i), CarattereStampa, PennaNera, Coordinate)

        i = 33
        x = 476
        Punto = New System.Drawing.PointF(x, y)
        Coordinate = ConvertCoordinates(Punto, pagina, 96, 96)
        Graphics.DrawString(Dato(i), CarattereStampa, PennaNera, Coordinate)

        i = 34
        x = 508
        Punto = New System.Drawing.PointF(x, y)
        Coordinate = ConvertCoordinates(Punto, pagina, 96, 96)
        Graphics.DrawString(Dato(i), CarattereStampa, PennaNera, Coordinate)

        'quarta riga

        y = y + 20

        ' The fourth row is at y 310, holding cells 35 to 40.
        i = 35
        x = 272
        Punto = New System.Drawing.PointF(x, y)
        Coordinate = ConvertCoordinates(Punto, pagina, 96, 96)
        Graphics.DrawString(Dato(i), CarattereStampa, PennaNera, Coordinate)

        i = 36
        x = 306
        Punto = New System.Drawing.PointF(x, y)
        Coordinate = ConvertCoordinates(Punto, pagina, 96, 96)
        Graphics.DrawString(Dato(i), CarattereStampa, PennaNera, Coordinate)

        i = 37
        x = 328
        Punto = New System.Drawing.PointF(x, y)
        Coordinate = ConvertCoordinates(Punto, pagina, 96, 96)
        Graphics.DrawString(Dato(i), CarattereStampa, PennaNera, Coordinate)

        i = 38
        x = 422
        Punto = New System.Drawing.PointF(x, y)
        Coordinate = ConvertCoordinates(Punto, pagina, 96, 96)
        Graphics.DrawString(Dato(i), CarattereStampa, PennaNera, Coordinate)

        i = 39
        x = 476
        Punto = New System.Drawing.PointF(x, y)
        Coordinate = ConvertCoordinates(Punto, pagina, 96, 96)
        Graphics.DrawString(Dato(i), CarattereStampa, PennaNera, Coordinate)

        i = 40
        x = 508
        Punto = New System.Drawing.PointF(x, y)
        Coordinate = ConvertCoordinates(Punto, pagina, 96, 96)
        Graphics.DrawString(Dato(i), CarattereStampa, PennaNera, Coordinate)

        'quinta riga

        y = y + 21

        ' Row spacing grows here to 21, so the fifth row sits at y 331 and holds cells 41 to 46.
        i = 41
        x = 272
        Punto = New System.Drawing.PointF(x, y)
        Coordinate = ConvertCoordinates(Punto, pagina, 96, 96)
        Graphics.DrawString(Dato(i), CarattereStampa, PennaNera, Coordinate)

        i = 42
        x = 306
        Punto = New System.Drawing.PointF(x, y)
        Coordinate = ConvertCoordinates(Punto, pagina, 96, 96)
        Graphics.DrawString(Dato(i), CarattereStampa, PennaNera, Coordinate)

        i = 43
        x = 328
        Punto = New System.Drawing.PointF(x, y)
        Coordinate = ConvertCoordinates(Punto, pagina, 96, 96)
        Graphics.DrawString(Dato(i), CarattereStampa, PennaNera, Coordinate)

        i = 44
        x = 422
        Punto = New System.Drawing.PointF(x, y)
        Coordinate = ConvertCoordinates(Punto, pagina, 96, 96)
        Graphics.DrawString(Dato(i), CarattereStampa, PennaNera, Coordinate)

        i = 45
        x = 476
        Punto = New System.Drawing.PointF(x, y)
        Coordinate = ConvertCoordinates(Punto, pagina, 96, 96)
        Graphics.DrawString(Dato(i), CarattereStampa, PennaNera, Coordinate)

        i = 46
        x = 508
        Punto = New System.Drawing.PointF(x, y)
        Coordinate = ConvertCoordinates(Punto, pagina, 96, 96)
        Graphics.DrawString(Dato(i), CarattereStampa, PennaNera, Coordinate)

        'sesta riga

        y = y + 22

        ' With a step of 22, the sixth row is at y 353 and holds cells 47 to 52.
        i = 47
        x = 272
        Punto = New System.Drawing.PointF(x, y)
        Coordinate = ConvertCoordinates(Punto, pagina, 96, 96)
        Graphics.DrawString(Dato(i), CarattereStampa, PennaNera, Coordinate)

        i = 48
        x = 306
        Punto = New System.Drawing.PointF(x, y)
        Coordinate = ConvertCoordinates(Punto, pagina, 96, 96)
        Graphics.DrawString(Dato(i), CarattereStampa, PennaNera, Coordinate)

        i = 49
        x = 328
        Punto = New System.Drawing.PointF(x, y)
        Coordinate = ConvertCoordinates(Punto, pagina, 96, 96)
        Graphics.DrawString(Dato(i), CarattereStampa, PennaNera, Coordinate)

        i = 50
        x = 422
        Punto = New System.Drawing.PointF(x, y)
        Coordinate = ConvertCoordinates(Punto, pagina, 96, 96)
        Graphics.DrawString(Dato(i), CarattereStampa, PennaNera, Coordinate)

        i = 51
        x = 476
        Punto = New System.Drawing.PointF(x, y)
        Coordinate = ConvertCoordinates(Punto, pagina, 96, 96)
        Graphics.DrawString(Dato(i), CarattereStampa, PennaNera, Coordinate)

        i = 52
        x = 508
        Punto = New System.Drawing.PointF(x, y)
        Coordinate = ConvertCoordinates(Punto, pagina, 96, 96)
        Graphics.DrawString(Dato(i), CarattereStampa, PennaNera, Coordinate)

        'settima riga

        y = y + 23

        ' Each step from here on is 23, so the seventh row is at y 376 and holds cells 53 to 58.
        i = 53
        x = 272
        Punto = New System.Drawing.PointF(x, y)
        Coordinate = ConvertCoordinates(Punto, pagina, 96, 96)
        Graphics.DrawString(Dato(i), CarattereStampa, PennaNera, Coordinate)

        i = 54
        x = 306
        Punto = New System.Drawing.PointF(x, y)
        Coordinate = ConvertCoordinates(Punto, pagina, 96, 96)
        Graphics.DrawString(Dato(i), CarattereStampa, PennaNera, Coordinate)

        i = 55
        x = 328
        Punto = New System.Drawing.PointF(x, y)
        Coordinate = ConvertCoordinates(Punto, pagina, 96, 96)
        Graphics.DrawString(Dato(i), CarattereStampa, PennaNera, Coordinate)

        i = 56
        x = 422
        Punto = New System.Drawing.PointF(x, y)
        Coordinate = ConvertCoordinates(Punto, pagina, 96, 96)
        Graphics.DrawString(Dato(i), CarattereStampa, PennaNera, Coordinate)

        i = 57
        x = 476
        Punto = New System.Drawing.PointF(x, y)
        Coordinate = ConvertCoordinates(Punto, pagina, 96, 96)
        Graphics.DrawString(Dato(i), CarattereStampa, PennaNera, Coordinate)

        i = 58
        x = 508
        Punto = New System.Drawing.PointF(x, y)
        Coordinate = ConvertCoordinates(Punto, pagina, 96, 96)
        Graphics.DrawString(Dato(i), CarattereStampa, PennaNera, Coordinate)

        'ottava riga

        y = y + 23

        ' The eighth row is at y 399, holding cells 59 to 64.
        i = 59
        x = 272
        Punto = New System.Drawing.PointF(x, y)
        Coordinate = ConvertCoordinates(Punto, pagina, 96, 96)
        Graphics.DrawString(Dato(i), CarattereStampa, PennaNera, Coordinate)

        i = 60
        x = 306
        Punto = New System.Drawing.PointF(x, y)
        Coordinate = ConvertCoordinates(Punto, pagina, 96, 96)
        Graphics.DrawString(Dato(i), CarattereStampa, PennaNera, Coordinate)

        i = 61
        x = 328
        Punto = New System.Drawing.PointF(x, y)
        Coordinate = ConvertCoordinates(Punto, pagina, 96, 96)
        Graphics.DrawString(Dato(i), CarattereStampa, PennaNera, Coordinate)

        i = 62
        x = 422
        Punto = New System.Drawing.PointF(x, y)
        Coordinate = ConvertCoordinates(Punto, pagina, 96, 96)
        Graphics.DrawString(Dato(i), CarattereStampa, PennaNera, Coordinate)

        i = 63
        x = 476
        Punto = New System.Drawing.PointF(x, y)
        Coordinate = ConvertCoordinates(Punto, pagina, 96, 96)
        Graphics.DrawString(Dato(i), CarattereStampa, PennaNera, Coordinate)

        i = 64
        x = 508
        Punto = New System.Drawing.PointF(x, y)
        Coordinate = ConvertCoordinates(Punto, pagina, 96, 96)
        Graphics.DrawString(Dato(i), CarattereStampa, PennaNera, Coordinate)

        'nona riga

        y = y + 23

        ' The ninth and last row is at y 422, holding cells 65 to 70; Dato index 70 is the highest
        ' read by this method.
        i = 65
        x = 272
        Punto = New System.Drawing.PointF(x, y)
        Coordinate = ConvertCoordinates(Punto, pagina, 96, 96)
        Graphics.DrawString(Dato(i), CarattereStampa, PennaNera, Coordinate)

        i = 66
        x = 306
        Punto = New System.Drawing.PointF(x, y)
        Coordinate = ConvertCoordinates(Punto, pagina, 96, 96)
        Graphics.DrawString(Dato(i), CarattereStampa, PennaNera, Coordinate)

        i = 67
        x = 328
        Punto = New System.Drawing.PointF(x, y)
        Coordinate = ConvertCoordinates(Punto, pagina, 96, 96)
        Graphics.DrawString(Dato(i), CarattereStampa, PennaNera, Coordinate)

        i = 68
        x = 422
        Punto = New System.Drawing.PointF(x, y)
        Coordinate = ConvertCoordinates(Punto, pagina, 96, 96)
        Graphics.DrawString(Dato(i), CarattereStampa, PennaNera, Coordinate)

        i = 69
        x = 476
        Punto = New System.Drawing.PointF(x, y)
        Coordinate = ConvertCoordinates(Punto, pagina, 96, 96)
        Graphics.DrawString(Dato(i), CarattereStampa, PennaNera, Coordinate)

        i = 70
        x = 508
        Punto = New System.Drawing.PointF(x, y)
        Coordinate = ConvertCoordinates(Punto, pagina, 96, 96)
        Graphics.DrawString(Dato(i), CarattereStampa, PennaNera, Coordinate)


        'Aggiunta del testo all'interno del documento PDF e salvataggio degli stessi
        Graphics.AddToPageForeground(pagina)
        ' Graphics.DrawString only records the text on the graphics object, and
        ' AddToPageForeground above commits it to the page, so it must run before saving or the
        ' saved file would lack the text.
        SalvaFile(Documento)
        ' The document, the graphics and the font are released only after saving, because
        ' SalvaFile still needs the document open.
        RilasciaRisorse(Documento, Graphics, CarattereStampa)

        ' Without this exit, the successful path would fall through into the error handler and
        ' release the resources a second time.
        Exit Sub
Errore:
        ' If GestioneERRORE returns anything other than "N", Resume Next continues at the
        ' statement after the one that failed, so a single failing field is skipped and the rest
        ' of the form is still drawn and saved.
        If GestioneERRORE(Err.Number, Err.Description, "DLLStampaModello - CreaIntra1Allegato6", False) <> "N" Then Resume Next
        ' This is reached only when GestioneERRORE returns "N": the form is abandoned without
        ' saving, and any object not created yet is passed as Nothing.
        RilasciaRisorse(Documento, Graphics, CarattereStampa)
        ' The mouse cursor is reset to the default so that a wait cursor set elsewhere does not
        ' stay visible after the failure.
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub

    ''' <summary>
    ''' Draws cells 1 to 26, 28 and 29 of Dato onto the INTRA-2 template, so Dato must reach at
    ''' least index 29. Here every field has its own literal position instead of a running x and y.
    ''' </summary>
    Public Sub CreaIntra2Allegato1(ByVal Dato() As String)
        On Error GoTo Errore

        ' The form is skipped only when both cell 3 and cell 6 are empty; for example, if Dato(3)
        ' is "" and Dato(6) is "A", drawing goes ahead.
        If Dato(3) Is Nothing Then
            If Dato(6) Is Nothing Then Exit Sub
        End If
        ' Because Len of Nothing is 0, this pair of checks also exits when one cell is Nothing and
        ' the other is "", a case the Nothing test above lets through.
        If Len(Dato(3)) = 0 Then
            If Len(Dato(6)) = 0 Then Exit Sub
        End If
        Dim Documento As PdfDocumentProcessor
        Dim Graphics As PdfGraphics
        Documento = New PdfDocumentProcessor
        ' This loads a different template from the one used for INTRA-1, also from the PathModelli
        ' folder.
        Documento.LoadDocument(PathModelli & "\Allegato 6 Mod. INTRA-2.pdf")
        'Crea una variabile interna al documento PDF per aggiungere testo
        Graphics = Documento.CreateGraphics
        'Prendo la pagina su cui stampare
        Dim Pagine As System.Collections.Generic.IList(Of PdfPage) = Documento.Document.Pages
        Dim pagina As PdfPage
        ' As in the INTRA-1 method, only the last page of the template receives text.
        pagina = Pagine(Pagine.Count - 1)
        'Dichiarazione dei colori e stili del carattere da utilizzare
        Dim PennaNera As System.Drawing.SolidBrush = CType(System.Drawing.Brushes.Black, System.Drawing.SolidBrush)
        Dim CarattereStampa As New System.Drawing.Font("Lucida Console", 8, FontStyle.Regular)
        'Dichiarazione delle variabili di tipo punto da utilizzare in seguito per settare la stampa nelle coordinate prestabilite
        Dim Punto As New System.Drawing.PointF
        Dim Coordinate As New System.Drawing.PointF

        'dato 1 anno mese
        Punto = New System.Drawing.PointF(160, 152)
        ' Positions use the same 96-per-inch input as the other method, and they go through
        ' ConvertCoordinates with the same 96 and 96.
        Coordinate = ConvertCoordinates(Punto, pagina, 96, 96)
        Graphics.DrawString(Dato(1), CarattereStampa, PennaNera, Coordinate)

        'dato 2 numero
        Punto = New System.Drawing.PointF(170, 152)
        Coordinate = ConvertCoordinates(Punto, pagina, 96, 96)
        Graphics.DrawString(Dato(2), CarattereStampa, PennaNera, Coordinate)

        'dato 3 serie1
        Punto = New System.Drawing.PointF(250, 152)
        Coordinate = ConvertCoordinates(Punto, pagina, 96, 96)
        ' Cells 1 to 4 share y 152, and cells 3 and 4 sit 10 apart at x 250 and 260.
        Graphics.DrawString(Dato(3), CarattereStampa, PennaNera, Coordinate)

        'dato 4 serie2
        Punto = New System.Drawing.PointF(260, 152)
        Coordinate = ConvertCoordinates(Punto, pagina, 96, 96)
        Graphics.DrawString(Dato(4), CarattereStampa, PennaNera, Coordinate)

        'dato 5 numero
        Punto = New System.Drawing.PointF(170, 175)
        Coordinate = ConvertCoordinates(Punto, pagina, 96, 96)
        ' Cells 5 to 7 form a second line at y 175, where cells 6 and 7 sit at x 240 and 253.
        Graphics.DrawString(Dato(5), CarattereStampa, PennaNera, Coordinate)

        'dato 6 serie1
        Punto = New System.Drawing.PointF(240, 175)
        Coordinate = ConvertCoordinates(Punto, pagina, 96, 96)
        Graphics.DrawString(Dato(6), CarattereStampa, PennaNera, Coordinate)

        'dato 7 serie2
        Punto = New System.Drawing.PointF(253, 175)
        Coordinate = ConvertCoordinates(Punto, pagina, 96, 96)
        Graphics.DrawString(Dato(7), CarattereStampa, PennaNera, Coordinate)

        'dato 8 numero
        Punto = New System.Drawing.PointF(128, 198)
        Coordinate = ConvertCoordinates(Punto, pagina, 96, 96)
        ' Cells 8 to 10 share y 198, at x 128, 238 and 346.
        Graphics.DrawString(Dato(8), CarattereStampa, PennaNera, Coordinate)

        'dato 9 data
        Punto = New System.Drawing.PointF(238, 198)
        Coordinate = ConvertCoordinates(Punto, pagina, 96, 96)
        Graphics.DrawString(Dato(9), CarattereStampa, PennaNera, Coordinate)

        'dato 10 codice del paese
        Punto = New System.Drawing.PointF(346, 198)
        Coordinate = ConvertCoordinates(Punto, pagina, 96, 96)
        Graphics.DrawString(Dato(10), CarattereStampa, PennaNera, Coordinate)

        'dato 11 prima riga cessionario
        Punto = New System.Drawing.PointF(77, 253)
        Coordinate = ConvertCoordinates(Punto, pagina, 96, 96)
        ' From here on, cells 11 to 18 are left-aligned near x 77 and stacked down the page at y
        ' 253, 290, 326, 356, 421 and 443; cells 13 and 16 are the right-hand partners at x 323
        ' and 325.
        Graphics.DrawString(Dato(11), CarattereStampa, PennaNera, Coordinate)

        'dato 12 codice paese cessionario
        Punto = New System.Drawing.PointF(77, 290)
        Coordinate = ConvertCoordinates(Punto, pagina, 96, 96)
        Graphics.DrawString(Dato(12), CarattereStampa, PennaNera, Coordinate)

        'dato 13 codice paese cessionario
        Punto = New System.Drawing.PointF(323, 290)
        Coordinate = ConvertCoordinates(Punto, pagina, 96, 96)
        Graphics.DrawString(Dato(13), CarattereStampa, PennaNera, Coordinate)

        'dato 14 prima riga rappresentante
        Punto = New System.Drawing.PointF(77, 326)
        Coordinate = ConvertCoordinates(Punto, pagina, 96, 96)
        Graphics.DrawString(Dato(14), CarattereStampa, PennaNera, Coordinate)

        'dato 15 codice paese rappresentante
        Punto = New System.Drawing.PointF(80, 356)
        Coordinate = ConvertCoordinates(Punto, pagina, 96, 96)
        Graphics.DrawString(Dato(15), CarattereStampa, PennaNera, Coordinate)

        'dato 16 iva rappresentante
        Punto = New System.Drawing.PointF(325, 356)
        Coordinate = ConvertCoordinates(Punto, pagina, 96, 96)
        Graphics.DrawString(Dato(16), CarattereStampa, PennaNera, Coordinate)

        'dato 17 prima riga del luogo di accettazione
        Punto = New System.Drawing.PointF(77, 421)
        Coordinate = ConvertCoordinates(Punto, pagina, 96, 96)
        Graphics.DrawString(Dato(17), CarattereStampa, PennaNera, Coordinate)

        'dato 18 seconda riga del luogo di accettazione
        Punto = New System.Drawing.PointF(77, 443)
        Coordinate = ConvertCoordinates(Punto, pagina, 96, 96)
        Graphics.DrawString(Dato(18), CarattereStampa, PennaNera, Coordinate)

        'dato 19 resa immesso nel circuito economico
        Punto = New System.Drawing.PointF(126, 509)
        Coordinate = ConvertCoordinates(Punto, pagina, 96, 96)
        ' Cells 19 to 22 form one line at y 509, and cells 23 to 26 repeat the same four x
        ' positions (126, 200, 376, 450) at y 562.
        Graphics.DrawString(Dato(19), CarattereStampa, PennaNera, Coordinate)

        'dato 20 ammontare su territorio dello stato
        Punto = New System.Drawing.PointF(200, 509)
        Coordinate = ConvertCoordinates(Punto, pagina, 96, 96)
        Graphics.DrawString(Dato(20), CarattereStampa, PennaNera, Coordinate)

        'dato 21 resa all'uscita del territorio dell'unione
        Punto = New System.Drawing.PointF(376, 509)
        Coordinate = ConvertCoordinates(Punto, pagina, 96, 96)
        Graphics.DrawString(Dato(21), CarattereStampa, PennaNera, Coordinate)

        'dato 22 ammontare all'uscita del territorio dell'unione
        Punto = New System.Drawing.PointF(450, 509)
        Coordinate = ConvertCoordinates(Punto, pagina, 96, 96)
        Graphics.DrawString(Dato(22), CarattereStampa, PennaNera, Coordinate)

        'dato 23 resa all'entrata nel territorio dell'unione
        Punto = New System.Drawing.PointF(126, 562)
        Coordinate = ConvertCoordinates(Punto, pagina, 96, 96)
        Graphics.DrawString(Dato(23), CarattereStampa, PennaNera, Coordinate)

        'dato 24 ammontare all'eventuale entrata nel territorio dell'unione
        Punto = New System.Drawing.PointF(200, 562)
        Coordinate = ConvertCoordinates(Punto, pagina, 96, 96)
        Graphics.DrawString(Dato(24), CarattereStampa, PennaNera, Coordinate)

        'dato 25 resa all'entrata nel territorio italiano
        Punto = New System.Drawing.PointF(376, 562)
        Coordinate = ConvertCoordinates(Punto, pagina, 96, 96)
        Graphics.DrawString(Dato(25), CarattereStampa, PennaNera, Coordinate)

        'dato 26 ammontare sull'entrata nel territorio italiano direttamente in esportazione
        Punto = New System.Drawing.PointF(450, 562)
        Coordinate = ConvertCoordinates(Punto, pagina, 96, 96)
        Graphics.DrawString(Dato(26), CarattereStampa, PennaNera, Coordinate)

        'dato 28 Firma autografa o digitale
        Punto = New System.Drawing.PointF(154, 639)
        ' Dato index 27 is never drawn by this method, so a value stored there does not appear on
        ' the form.
        Coordinate = ConvertCoordinates(Punto, pagina, 96, 96)
        Graphics.DrawString(Dato(28), CarattereStampa, PennaNera, Coordinate)

        'dato 29 data ricevuta
        Punto = New System.Drawing.PointF(509, 180)
        ' Cell 29 goes near the top right at y 180 even though it is drawn last; the order of
        ' DrawString calls does not affect where text lands.
        Coordinate = ConvertCoordinates(Punto, pagina, 96, 96)
        Graphics.DrawString(Dato(29), CarattereStampa, PennaNera, Coordinate)

        ' As in the INTRA-1 method, the recorded text is committed to the page foreground before
        ' saving, and release follows the save.
        Graphics.AddToPageForeground(pagina)
        SalvaFile(Documento)
        RilasciaRisorse(Documento, Graphics, CarattereStampa)

        Exit Sub
Errore:
        ' The handling matches the INTRA-1 method: any result other than "N" resumes after the
        ' failing statement, while "N" releases the objects without saving and resets the cursor.
        If GestioneERRORE(Err.Number, Err.Description, "DLLStampaModello - CreaIntra2Allegato1", False) <> "N" Then Resume Next
        RilasciaRisorse(Documento, Graphics, CarattereStampa)
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub

End Class
