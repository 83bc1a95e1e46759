' Stand-in for DevExpress.Pdf's PdfDocumentProcessor, PdfDocument and PdfPage: only the members the printing library calls, done with PdfSharpCore.
Imports System.Collections.ObjectModel
Imports System.IO
Imports PdfSharpCore.Pdf.IO

Namespace DevExpress.Pdf

    Public Class PdfDocumentProcessor
        Implements IDisposable

        Private Interno As PdfSharpCore.Pdf.PdfDocument
        Private mDocument As PdfDocument

        ''' <summary>The open document; Nothing until LoadDocument or CreateEmptyDocument.</summary>
        Public ReadOnly Property Document As PdfDocument
            Get
                Return mDocument
            End Get
        End Property

        Public Sub LoadDocument(ByVal Percorso As String)
            CloseDocument()
            Interno = PdfReader.Open(Percorso, PdfDocumentOpenMode.Modify)
            mDocument = New PdfDocument(Interno)
        End Sub

        Public Sub CreateEmptyDocument()
            CloseDocument()
            Interno = New PdfSharpCore.Pdf.PdfDocument()
            mDocument = New PdfDocument(Interno)
        End Sub

        Public Function CreateGraphics() As PdfGraphics
            Return New PdfGraphics()
        End Function

        Public Sub SaveDocument(ByVal Percorso As String)
            Interno.Save(Percorso)
        End Sub

        Public Sub CloseDocument()
            If Interno IsNot Nothing Then Interno.Dispose()
            Interno = Nothing
            mDocument = Nothing
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            CloseDocument()
        End Sub

    End Class

    Public Class PdfDocument

        Private ReadOnly mPages As PdfPageCollection

        Friend Sub New(ByVal Interno As PdfSharpCore.Pdf.PdfDocument)
            mPages = New PdfPageCollection(Interno)
        End Sub

        ''' <summary>The pages; adding a page of another document copies it at the end of this one.</summary>
        Public ReadOnly Property Pages As IList(Of PdfPage)
            Get
                Return mPages
            End Get
        End Property

    End Class

    Public Class PdfPage

        Friend ReadOnly Interna As PdfSharpCore.Pdf.PdfPage

        Friend Sub New(ByVal Pagina As PdfSharpCore.Pdf.PdfPage)
            Interna = Pagina
        End Sub

    End Class

    Friend Class PdfPageCollection
        Inherits Collection(Of PdfPage)

        Private ReadOnly Documento As PdfSharpCore.Pdf.PdfDocument

        Friend Sub New(ByVal Interno As PdfSharpCore.Pdf.PdfDocument)
            Documento = Interno
            For Each Pagina As PdfSharpCore.Pdf.PdfPage In Interno.Pages
                MyBase.InsertItem(Count, New PdfPage(Pagina))
            Next
        End Sub

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As PdfPage)
            ' PdfSharpCore copies pages only out of a document opened for import: the page's
            ' document, with what was drawn on it, is written to memory and read back that way.
            Dim Sorgente As PdfSharpCore.Pdf.PdfDocument = item.Interna.Owner
            Dim Posizione As Integer = -1
            For i As Integer = 0 To Sorgente.PageCount - 1
                If Sorgente.Pages(i) Is item.Interna Then Posizione = i
            Next
            Using Flusso As New MemoryStream()
                Sorgente.Save(Flusso, False)
                Flusso.Position = 0
                Using Copia As PdfSharpCore.Pdf.PdfDocument = PdfReader.Open(Flusso, PdfDocumentOpenMode.Import)
                    Dim Nuova As PdfSharpCore.Pdf.PdfPage = Documento.Pages.Insert(index, Copia.Pages(Posizione), PdfSharpCore.Pdf.AnnotationCopyingType.DeepCopy)
                    MyBase.InsertItem(index, New PdfPage(Nuova))
                End Using
            End Using
        End Sub

    End Class

End Namespace
