' Stands in for DevExpress XtraGrid columns and column totals (GridColumn, GridColumnSummaryItem, SummaryItemType).
Imports System.ComponentModel
Imports System.Data
Imports System.Linq
Imports DevExpress.XtraGrid.Views.Base

Namespace DevExpress.Data

    ''' <summary>
    ''' Only Sum is defined here. The real enum also has Min, Max, Count, Average, Custom and None.
    ''' </summary>
    Public Enum SummaryItemType
        Sum = 0
    End Enum

End Namespace

Namespace DevExpress.XtraGrid

    ''' <summary>A total computed over the shown rows and written with DisplayFormat.</summary>
    Public Class GridSummaryItem
        Public Property SummaryType As DevExpress.Data.SummaryItemType
        Public Property FieldName As String = ""
        Public Property DisplayFormat As String = ""

        ''' <summary>The total of the field over the rows, Nothing when the field is missing.</summary>
        Friend Function Calcola(righe As DataView, campoColonna As String) As Object
            Dim campo = If(String.IsNullOrEmpty(FieldName), campoColonna, FieldName)
            If righe Is Nothing OrElse Not righe.Table.Columns.Contains(campo) Then Return Nothing
            Select Case SummaryType
                Case DevExpress.Data.SummaryItemType.Sum
                    Dim totale As Decimal = 0
                    For Each r As DataRowView In righe
                        If Not IsDBNull(r(campo)) Then totale += Convert.ToDecimal(r(campo))
                    Next
                    Return totale
            End Select
            Return Nothing
        End Function

        Friend Function Testo(righe As DataView, campoColonna As String) As String
            Dim valore = Calcola(righe, campoColonna)
            If valore Is Nothing Then Return ""
            If String.IsNullOrEmpty(DisplayFormat) Then Return valore.ToString()
            Return String.Format(DisplayFormat, valore)
        End Function
    End Class

    Public Class GridColumnSummaryItem
        Inherits GridSummaryItem

        Public Sub New()
        End Sub

        Public Sub New(summaryType As DevExpress.Data.SummaryItemType, fieldName As String, displayFormat As String)
            Me.SummaryType = summaryType
            Me.FieldName = fieldName
            Me.DisplayFormat = displayFormat
        End Sub
    End Class

    Public Class GridColumnSummaryItemCollection
        Inherits System.Collections.ObjectModel.Collection(Of GridSummaryItem)

        Public Sub AddRange(items As GridSummaryItem())
            For Each i In items
                Add(i)
            Next
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraGrid.Columns

    ''' <summary>A column of a view, bound to the data field FieldName.</summary>
    Public Class GridColumn
        Inherits Component

        Friend mView As ColumnView
        Friend mGridColumn As DataGridViewColumn
        Friend mGenerata As Boolean
        Private mCaption As String = ""
        Private mVisible As Boolean
        Private mVisibleIndex As Integer = -1
        Friend mWidth As Integer = 75

        Public Sub New()
            AppearanceCell = New DevExpress.Utils.AppearanceObject()
            AppearanceHeader = New DevExpress.Utils.AppearanceObject()
            AddHandler AppearanceCell.Changed, Sub(s, e) Cambiato(False)
            AddHandler AppearanceHeader.Changed, Sub(s, e) Cambiato(False)
        End Sub

        Public Property Name As String
        Public Property FieldName As String = ""
        Public ReadOnly Property AppearanceCell As DevExpress.Utils.AppearanceObject
        Public ReadOnly Property AppearanceHeader As DevExpress.Utils.AppearanceObject
        Public ReadOnly Property Summary As New GridColumnSummaryItemCollection()

        Public Property Caption As String
            Get
                Return mCaption
            End Get
            Set(value As String)
                mCaption = If(value, "")
                Cambiato(False)
            End Set
        End Property

        Public Property Width As Integer
            Get
                Return mWidth
            End Get
            Set(value As Integer)
                mWidth = value
                Cambiato(False)
            End Set
        End Property

        ''' <summary>Showing a hidden column puts it last; hiding it sets VisibleIndex to -1.</summary>
        Public Property Visible As Boolean
            Get
                Return mVisible
            End Get
            Set(value As Boolean)
                If value = mVisible Then Return
                mVisible = value
                If value Then
                    mVisibleIndex = If(mView Is Nothing, 0, Enumerable.Count(mView.Columns, Function(c) c.Visible AndAlso c IsNot Me))
                Else
                    mVisibleIndex = -1
                End If
                Cambiato(True)
            End Set
        End Property

        Public Property VisibleIndex As Integer
            Get
                Return mVisibleIndex
            End Get
            Set(value As Integer)
                mVisibleIndex = value
                mVisible = value >= 0
                Cambiato(True)
            End Set
        End Property

        Friend Function TestoTotali(righe As DataView) As String
            Return String.Join(" ", Summary.Select(Function(s) s.Testo(righe, FieldName)).ToArray())
        End Function

        Private Sub Cambiato(ordine As Boolean)
            If mView IsNot Nothing Then mView.ColonnaCambiata(Me, ordine)
        End Sub
    End Class

    ''' <summary>The view's columns, reached by position or by field name.</summary>
    Public Class GridColumnCollection
        Inherits System.Collections.ObjectModel.Collection(Of GridColumn)

        Private ReadOnly mView As ColumnView
        Friend mSospeso As Boolean

        Friend Sub New(view As ColumnView)
            mView = view
        End Sub

        ''' <summary>The column with this FieldName (or Name), ignoring case; Nothing when there is none.</summary>
        Default Public Overloads ReadOnly Property Item(fieldName As String) As GridColumn
            Get
                For Each c In Me
                    If String.Equals(c.FieldName, fieldName, StringComparison.OrdinalIgnoreCase) Then Return c
                Next
                For Each c In Me
                    If String.Equals(c.Name, fieldName, StringComparison.OrdinalIgnoreCase) Then Return c
                Next
                Return Nothing
            End Get
        End Property

        Public Sub AddRange(columns As GridColumn())
            mSospeso = True
            For Each c In columns
                Add(c)
            Next
            mSospeso = False
            mView.ColonneCambiate()
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As GridColumn)
            MyBase.InsertItem(index, item)
            item.mView = mView
            If Not mSospeso Then mView.ColonneCambiate()
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            Me(index).mView = Nothing
            MyBase.RemoveItem(index)
            If Not mSospeso Then mView.ColonneCambiate()
        End Sub

        Protected Overrides Sub ClearItems()
            For Each c In Me
                c.mView = Nothing
            Next
            MyBase.ClearItems()
            If Not mSospeso Then mView.ColonneCambiate()
        End Sub
    End Class

End Namespace
