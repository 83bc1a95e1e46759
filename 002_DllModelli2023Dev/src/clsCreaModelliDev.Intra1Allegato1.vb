' Fills the last page of a PDF form template with text drawn at fixed positions from a string
' array, and saves the shared main PDF under a file name that does not overwrite an existing file.
' CreaIntra1Allegato1 loads the template and draws Dato(1) to Dato(29). It adds the drawing to the
' page, then passes the processor to SalvaFile and RilasciaRisorse. StampaDefinitivamente saves
' and closes PDFPrincipale and, by default, also closes the progress form frmProg. Both methods
' send errors to GestioneERRORE, which decides whether execution resumes.
Imports System.IO
Imports System.Windows.Forms

Imports DevExpress.Pdf
Imports System.Drawing

Partial Public Class clsCreaModelliDev

    ''' <summary>
    ''' With NuovoFile True, only the save and close happen: frmProg stays open and no cursor reset
    ''' or message follows, so the caller must do those.
    ''' </summary>
    Public Sub StampaDefinitivamente(Optional ByVal NuovoFile As Boolean = False)
        On Error GoTo ERR_StampaModello
        Dim i As Integer
        Dim NomeFileOld As String

        i = 1
        NomeFileOld = ""
        Dim NomeFile As String = CartellaDestinazione & "\" & "mod_intra" & ".pdf"
        ' The loop picks the first free name. If mod_intra.pdf exists, i is 1 and the name becomes
        ' mod_intra_Copia2.pdf, then _Copia3 and so on, so _Copia1 never occurs. The + binds
        ' tighter than &, so i + 1 is added as a number before it is joined to the text.
        Do While System.IO.File.Exists(NomeFile)
            NomeFile = CartellaDestinazione & "\" & "mod_intra" & "_Copia" & i + 1 & ".pdf"
            i = i + 1
        Loop
        ' PDFPrincipale is closed right after saving, so it holds no document until something
        ' loads one again.
        PDFPrincipale.SaveDocument(NomeFile)
        PDFPrincipale.CloseDocument()

        If NuovoFile = False Then

            ' frmProg is closed and disposed here, so callers must not use it again after this
            ' call.
            frmProg.Close()
            frmProg.Dispose()

            Windows.Forms.Cursor.Current = Cursors.Default
            ' The message appears only when the chosen file exists on disk after the save.
            If System.IO.File.Exists(NomeFile) Then MsgBox("Creazione file PDF terminata.", vbInformation + vbOKOnly, "Creazione PDF")
        End If
        Exit Sub
ERR_StampaModello:
        ' Unless GestioneERRORE returns "N", execution resumes at the statement after the one that
        ' failed. A failure in the naming loop or the save therefore does not stop the close; a
        ' save that leaves no file shows no message.
        If GestioneERRORE(Err.Number, Err.Description, "DLLStampaModello - StampaDefinitivamente", False) <> "N" Then
            Resume Next
        End If
        ' This line is reached only when GestioneERRORE returns "N"; the method then ends with the
        ' default cursor.
        Windows.Forms.Cursor.Current = Cursors.Default
    End Sub

    Public Sub CreaIntra1Allegato1(ByVal Dato() As String)
        On Error GoTo ERR_STAMPAMODELLO
        Dim My_PointF As New PointF
        Dim My_ConvertedPointF As New PointF
        Dim Page As PdfPage


        ' The method exits early only when both Dato(3) and Dato(6) are missing or empty. If
        ' Dato(3) is "" and Dato(6) is "X", it still goes on. Dato(0) is never read, and indexes
        ' up to 29 are drawn.
        If Dato(3) Is Nothing Then
            If Dato(6) Is Nothing Then
                Exit Sub
            End If
        End If

        ' Len returns 0 for Nothing, so this check also covers the Nothing case above.
        If Len(Dato(3)) = 0 Then
            If Len(Dato(6)) = 0 Then
                Exit Sub
            End If
        End If

        Dim MyProcessor As New PdfDocumentProcessor
        MyProcessor.LoadDocument(PathModelli & "\" & "Allegato 1 Mod. INTRA-1" & ".pdf")

        Dim MyGraphics As PdfGraphics
        MyGraphics = MyProcessor.CreateGraphics()

        Dim PageCollection As IList(Of PdfPage)
        PageCollection = MyProcessor.Document.Pages

        ' All fields go on the template's last page.
        Page = PageCollection(PageCollection.Count - 1)

        Dim brush As SolidBrush = Brushes.Black
        ' The same 8-point monospaced font is used for every field and is handed to
        ' RilasciaRisorse at the end.
        Dim Stile As New Font("Lucida Console", 8, FontStyle.Regular)


        My_ConvertedPointF = New PointF
        ' Each field is a fixed point passed to basCostanti.ConvertCoordinates with the page and
        ' 96, 96 before drawing. Pairs such as x 155 and 165 at y 173 put two values side by side
        ' on one row.
        My_PointF = New PointF(155, 173)
        My_ConvertedPointF = basCostanti.ConvertCoordinates(My_PointF, Page, 96, 96)
        MyGraphics.DrawString((Dato(1)), Stile, brush, My_ConvertedPointF)

        My_PointF = New PointF(165, 173)
        My_ConvertedPointF = basCostanti.ConvertCoordinates(My_PointF, Page, 96, 96)
        MyGraphics.DrawString((Dato(2)), Stile, brush, My_ConvertedPointF)


        My_PointF = New PointF(253, 173)
        My_ConvertedPointF = basCostanti.ConvertCoordinates(My_PointF, Page, 96, 96)
        MyGraphics.DrawString((Dato(3)), Stile, brush, My_ConvertedPointF)

        My_PointF = New PointF(263, 173)
        My_ConvertedPointF = basCostanti.ConvertCoordinates(My_PointF, Page, 96, 96)
        MyGraphics.DrawString((Dato(4)), Stile, brush, My_ConvertedPointF)

        My_PointF = New PointF(165, 200)
        My_ConvertedPointF = basCostanti.ConvertCoordinates(My_PointF, Page, 96, 96)
        MyGraphics.DrawString((Dato(5)), Stile, brush, My_ConvertedPointF)

        My_PointF = New PointF(251, 200)
        My_ConvertedPointF = basCostanti.ConvertCoordinates(My_PointF, Page, 96, 96)
        MyGraphics.DrawString((Dato(6)), Stile, brush, My_ConvertedPointF)

        My_PointF = New PointF(258, 200)
        My_ConvertedPointF = basCostanti.ConvertCoordinates(My_PointF, Page, 96, 96)
        MyGraphics.DrawString((Dato(7)), Stile, brush, My_ConvertedPointF)

        My_PointF = New PointF(119, 223)
        My_ConvertedPointF = basCostanti.ConvertCoordinates(My_PointF, Page, 96, 96)
        MyGraphics.DrawString((Dato(8)), Stile, brush, My_ConvertedPointF)

        My_PointF = New PointF(235, 223)
        My_ConvertedPointF = basCostanti.ConvertCoordinates(My_PointF, Page, 96, 96)
        MyGraphics.DrawString((Dato(9)), Stile, brush, My_ConvertedPointF)

        My_PointF = New PointF(342, 223)
        My_ConvertedPointF = basCostanti.ConvertCoordinates(My_PointF, Page, 96, 96)
        MyGraphics.DrawString((Dato(10)), Stile, brush, My_ConvertedPointF)



        ' From here the fields sit lower on the page, mostly at x 57, 128, 201, 385 or 458.
        My_PointF = New PointF(57, 287)
        My_ConvertedPointF = basCostanti.ConvertCoordinates(My_PointF, Page, 96, 96)
        MyGraphics.DrawString((Dato(11)), Stile, brush, My_ConvertedPointF)

        My_PointF = New PointF(57, 325)
        My_ConvertedPointF = basCostanti.ConvertCoordinates(My_PointF, Page, 96, 96)
        MyGraphics.DrawString((Dato(12)), Stile, brush, My_ConvertedPointF)

        My_PointF = New PointF(328, 325)
        My_ConvertedPointF = basCostanti.ConvertCoordinates(My_PointF, Page, 96, 96)
        MyGraphics.DrawString((Dato(13)), Stile, brush, My_ConvertedPointF)

        My_PointF = New PointF(57, 362)
        My_ConvertedPointF = basCostanti.ConvertCoordinates(My_PointF, Page, 96, 96)
        MyGraphics.DrawString((Dato(14)), Stile, brush, My_ConvertedPointF)

        My_PointF = New PointF(70, 396)
        My_ConvertedPointF = basCostanti.ConvertCoordinates(My_PointF, Page, 96, 96)
        MyGraphics.DrawString((Dato(15)), Stile, brush, My_ConvertedPointF)

        My_PointF = New PointF(339, 396)
        My_ConvertedPointF = basCostanti.ConvertCoordinates(My_PointF, Page, 96, 96)
        MyGraphics.DrawString((Dato(16)), Stile, brush, My_ConvertedPointF)

        My_PointF = New PointF(57, 466)
        My_ConvertedPointF = basCostanti.ConvertCoordinates(My_PointF, Page, 96, 96)
        MyGraphics.DrawString((Dato(17)), Stile, brush, My_ConvertedPointF)

        My_PointF = New PointF(57, 493)
        My_ConvertedPointF = basCostanti.ConvertCoordinates(My_PointF, Page, 96, 96)
        MyGraphics.DrawString((Dato(18)), Stile, brush, My_ConvertedPointF)

        My_PointF = New PointF(128, 571)
        My_ConvertedPointF = basCostanti.ConvertCoordinates(My_PointF, Page, 96, 96)
        MyGraphics.DrawString((Dato(19)), Stile, brush, My_ConvertedPointF)

        My_PointF = New PointF(201, 571)
        My_ConvertedPointF = basCostanti.ConvertCoordinates(My_PointF, Page, 96, 96)
        MyGraphics.DrawString((Dato(20)), Stile, brush, My_ConvertedPointF)

        My_PointF = New PointF(385, 571)
        My_ConvertedPointF = basCostanti.ConvertCoordinates(My_PointF, Page, 96, 96)
        MyGraphics.DrawString((Dato(21)), Stile, brush, My_ConvertedPointF)

        My_PointF = New PointF(458, 571)
        My_ConvertedPointF = basCostanti.ConvertCoordinates(My_PointF, Page, 96, 96)
        MyGraphics.DrawString((Dato(22)), Stile, brush, My_ConvertedPointF)

        My_PointF = New PointF(128, 627)
        My_ConvertedPointF = basCostanti.ConvertCoordinates(My_PointF, Page, 96, 96)
        MyGraphics.DrawString((Dato(23)), Stile, brush, My_ConvertedPointF)

        My_PointF = New PointF(201, 627)
        My_ConvertedPointF = basCostanti.ConvertCoordinates(My_PointF, Page, 96, 96)
        MyGraphics.DrawString((Dato(24)), Stile, brush, My_ConvertedPointF)

        My_PointF = New PointF(385, 627)
        My_ConvertedPointF = basCostanti.ConvertCoordinates(My_PointF, Page, 96, 96)
        MyGraphics.DrawString((Dato(25)), Stile, brush, My_ConvertedPointF)

        My_PointF = New PointF(458, 627)
        My_ConvertedPointF = basCostanti.ConvertCoordinates(My_PointF, Page, 96, 96)
        MyGraphics.DrawString((Dato(26)), Stile, brush, My_ConvertedPointF)

        My_PointF = New PointF(128, 686)
        My_ConvertedPointF = basCostanti.ConvertCoordinates(My_PointF, Page, 96, 96)
        MyGraphics.DrawString((Dato(27)), Stile, brush, My_ConvertedPointF)


        My_PointF = New PointF(140, 770)
        My_ConvertedPointF = basCostanti.ConvertCoordinates(My_PointF, Page, 96, 96)
        MyGraphics.DrawString((Dato(28)), Stile, brush, My_ConvertedPointF)

        ' Dato(29) is placed apart from the rest, at x 520 and y 204, to the right of the upper
        ' rows.
        My_PointF = New PointF(520, 204)
        My_ConvertedPointF = basCostanti.ConvertCoordinates(My_PointF, Page, 96, 96)
        MyGraphics.DrawString((Dato(29)), Stile, brush, My_ConvertedPointF)

        ' Drawn text is added to the page only by this call, so it must come before SalvaFile or
        ' the saved file would lack the fields.
        MyGraphics.AddToPageForeground(Page)
        ' Saving comes before releasing, because RilasciaRisorse receives the same processor,
        ' graphics and font.
        SalvaFile(MyProcessor)
        RilasciaRisorse(MyProcessor, MyGraphics, Stile)
        Exit Sub

ERR_STAMPAMODELLO:
        ' When GestioneERRORE does not return "N", a failed field is skipped and drawing goes on
        ' with the next one. When it returns "N", the method ends without saving or releasing.
        If GestioneERRORE(Err.Number, Err.Description, "DLLStampaModello - CreaIntra1Allegato1", False) <> "N" Then
            Resume Next
        End If
        Windows.Forms.Cursor.Current = Cursors.Default
    End Sub

End Class
