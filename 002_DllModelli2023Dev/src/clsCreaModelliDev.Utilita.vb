Imports ADODB
Imports DevExpress.Pdf

Partial Public Class clsCreaModelliDev

    ' Connection used by IniziaStampa; opened by ApriDataBase, closed at the end of IniziaStampa.
    Dim Base As Connection
    ' Date printed in cover cell 28, set by ChiediData.
    Dim DataStampa As String = ""

    ''' <summary>
    ''' Adds the last page of Processore, just filled, to PDFPrincipale, creating its document on
    ''' first use.
    ''' </summary>
    Private Sub SalvaFile(ByVal Processore As PdfDocumentProcessor)
        Dim Pagine As IList(Of PdfPage) = Processore.Document.Pages
        If PDFPrincipale.Document Is Nothing Then PDFPrincipale.CreateEmptyDocument()
        PDFPrincipale.Document.Pages.Add(Pagine(Pagine.Count - 1))
        Processore.CloseDocument()
        NPagineCreate = NPagineCreate + 1
    End Sub

    ''' <summary>
    ''' Asks the date to print on the cover, today proposed, and keeps it in DataStampa.
    ''' </summary>
    Private Sub ChiediData()
        Dim frmData As New Form With {.Text = "Data di stampa", .FormBorderStyle = FormBorderStyle.FixedDialog,
            .StartPosition = FormStartPosition.CenterScreen, .MinimizeBox = False, .MaximizeBox = False, .ClientSize = New Size(260, 80)}
        Dim dtpData As New DateTimePicker With {.Format = DateTimePickerFormat.Short, .Value = Today, .Location = New Point(12, 12), .Width = 236}
        Dim cmdOK As New Button With {.Text = "OK", .DialogResult = DialogResult.OK, .Location = New Point(173, 46)}
        frmData.Controls.Add(dtpData)
        frmData.Controls.Add(cmdOK)
        frmData.AcceptButton = cmdOK
        frmData.ShowDialog()
        DataStampa = Format(dtpData.Value, "dd/MM/yyyy")
        frmData.Dispose()
    End Sub

    Private Sub ApriDataBase(ByVal Connessione As String)
        Base = New Connection
        Base.ConnectionString = Connessione
        Base.CursorLocation = CursorLocationEnum.adUseClient
        Base.Open()
    End Sub

    ''' <summary>
    ''' Valore right-aligned in Larghezza characters; Null or Nothing gives blanks. A longer value
    ''' is returned whole.
    ''' </summary>
    Private Function FormattaADestra(ByVal Valore As Object, ByVal Larghezza As Integer) As String
        If IsDBNull(Valore) OrElse Valore Is Nothing Then Return Space(Larghezza)
        Return CStr(Valore).PadLeft(Larghezza)
    End Function

    ''' <summary>
    ''' Blanks the cells of Celle from Prima on, up to Ultima or the array's end.
    ''' </summary>
    Private Sub SvuotaCampi(ByVal Celle() As String, ByVal Prima As Integer, ByVal Ultima As Integer)
        For i As Integer = Prima To Math.Min(Ultima, UBound(Celle))
            Celle(i) = ""
        Next
    End Sub

End Class
