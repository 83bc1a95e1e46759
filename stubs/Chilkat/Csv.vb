' Stand-in for the Chilkat CSV component (Chilkat.Csv): parsing is handed to TextFieldParser.
Imports System.Collections.Generic
Imports Microsoft.VisualBasic.FileIO

Namespace Chilkat
    Public Class Csv
        Private Righe As New List(Of String())
        Private Colonne As Integer

        ''' <summary>When True the first line holds the column names and is not a data row.</summary>
        Public Property HasColumnNames As Boolean
        Public Property Delimiter As String = ","
        Public Property LastErrorText As String = ""

        ''' <summary>Reads the whole file; False with LastErrorText when it can't be read.</summary>
        Public Function LoadFile(ByVal Percorso As String) As Boolean
            Righe.Clear()
            Colonne = 0
            LastErrorText = ""
            Try
                Using Lettore As New TextFieldParser(Percorso)
                    Lettore.TextFieldType = FieldType.Delimited
                    Lettore.SetDelimiters(Delimiter)
                    Lettore.HasFieldsEnclosedInQuotes = True
                    Dim Prima As Boolean = True
                    While Not Lettore.EndOfData
                        Dim Campi() As String = Lettore.ReadFields()
                        If Campi Is Nothing Then Continue While
                        ' NumColumns is the field count of the first line, titles included.
                        If Prima Then Colonne = Campi.Length
                        If Not (Prima AndAlso HasColumnNames) Then Righe.Add(Campi)
                        Prima = False
                    End While
                End Using
                Return True
            Catch ex As Exception
                Righe.Clear()
                Colonne = 0
                LastErrorText = ex.Message
                Return False
            End Try
        End Function

        Public ReadOnly Property NumRows As Integer
            Get
                Return Righe.Count
            End Get
        End Property

        Public ReadOnly Property NumColumns As Integer
            Get
                Return Colonne
            End Get
        End Property

        ''' <summary>Cell at 0-based row and column; "" past the end of the row or of the data.</summary>
        Public Function GetCell(ByVal Riga As Integer, ByVal Colonna As Integer) As String
            If Riga < 0 OrElse Riga >= Righe.Count Then Return ""
            If Colonna < 0 OrElse Colonna >= Righe(Riga).Length Then Return ""
            Return Righe(Riga)(Colonna)
        End Function
    End Class
End Namespace
