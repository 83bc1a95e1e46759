' Stands in for DevExpress XtraGrid views: BaseView, ColumnView, GridView, their options and PrintInitialize.
Imports System.ComponentModel
Imports System.Data
Imports System.Linq
Imports DevExpress.XtraGrid.Columns

Namespace DevExpress.XtraGrid.Views.Base

    Public Class PrintInitializeEventArgs
        Inherits EventArgs

        Public Sub New(printingSystem As DevExpress.XtraPrinting.PrintingSystemBase)
            Me.PrintingSystem = printingSystem
        End Sub

        Public ReadOnly Property PrintingSystem As DevExpress.XtraPrinting.PrintingSystemBase
    End Class

    Public Delegate Sub PrintInitializeEventHandler(sender As Object, e As PrintInitializeEventArgs)

    ''' <summary>A way of showing a GridControl's rows; row handles are positions among the shown rows.</summary>
    Public Class BaseView
        Inherits Component
        Implements ISupportInitialize

        Friend mGridControl As GridControl

        Public Event PrintInitialize As PrintInitializeEventHandler

        Public Property Name As String

        Public Property GridControl As GridControl
            Get
                Return mGridControl
            End Get
            Set(value As GridControl)
                mGridControl = value
            End Set
        End Property

        Public ReadOnly Property RowCount As Integer
            Get
                If mGridControl Is Nothing OrElse mGridControl.Lista Is Nothing Then Return 0
                Return mGridControl.Lista.Count
            End Get
        End Property

        Public Sub RefreshData()
            If mGridControl IsNot Nothing Then mGridControl.Ridisegna()
        End Sub

        Friend Sub OnPrintInitialize(ps As DevExpress.XtraPrinting.PrintingSystemBase)
            RaiseEvent PrintInitialize(Me, New PrintInitializeEventArgs(ps))
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            If mGridControl IsNot Nothing AndAlso mGridControl.MainView Is Me Then mGridControl.CreaColonne()
        End Sub
    End Class

    ''' <summary>A view made of columns bound to the fields of the data source.</summary>
    Public Class ColumnView
        Inherits BaseView

        Public Sub New()
            Columns = New GridColumnCollection(Me)
        End Sub

        Public ReadOnly Property Columns As GridColumnCollection

        Public ReadOnly Property OptionsFind As New ColumnViewOptionsFind(Me)

        ''' <summary>The row's DataRowView, or Nothing for a handle outside the rows.</summary>
        Public Function GetRow(rowHandle As Integer) As Object
            If mGridControl Is Nothing OrElse mGridControl.Lista Is Nothing Then Return Nothing
            ' Handles here are plain indexes into the shown list, so a negative handle never names
            ' a row. DevExpress gives group rows negative handles, and this stub has no group
            ' rows.
            If rowHandle < 0 OrElse rowHandle >= mGridControl.Lista.Count Then Return Nothing
            Return mGridControl.Lista(rowHandle)
        End Function

        Public Function GetSelectedRows() As Integer()
            If mGridControl Is Nothing Then Return New Integer() {}
            Return mGridControl.RigheSelezionate()
        End Function

        ''' <summary>Without own (designer) columns the view takes one column per table field, in table order.</summary>
        Friend Sub PopulateColumns(tabella As DataTable)
            If Columns.Any(Function(c) Not c.mGenerata) Then Return
            Dim campi As New List(Of String)
            If tabella IsNot Nothing Then campi.AddRange(tabella.Columns.Cast(Of DataColumn)().Select(Function(d) d.ColumnName))
            If Columns.Select(Function(c) c.FieldName).SequenceEqual(campi) Then Return
            Columns.mSospeso = True
            Columns.Clear()
            For Each campo In campi
                Dim col As New GridColumn()
                col.mGenerata = True
                col.FieldName = campo
                col.Name = "col" & campo
                Columns.Add(col)
                col.Visible = True
            Next
            Columns.mSospeso = False
        End Sub

        Friend Sub ColonneCambiate()
            If mGridControl IsNot Nothing AndAlso mGridControl.MainView Is Me Then mGridControl.CreaColonne()
        End Sub

        Friend Sub ColonnaCambiata(col As GridColumn, ordine As Boolean)
            If mGridControl Is Nothing OrElse mGridControl.MainView IsNot Me Then Return
            mGridControl.AggiornaColonna(col)
            If ordine Then mGridControl.AggiornaOrdine()
        End Sub

        Friend Sub OpzioniCambiate(colonne As Boolean)
            If mGridControl Is Nothing OrElse mGridControl.MainView IsNot Me Then Return
            If colonne Then mGridControl.CreaColonne() Else mGridControl.AggiornaOpzioni()
        End Sub
    End Class

    Public Class ColumnViewOptionsFind
        Private ReadOnly mView As ColumnView
        Private mAlwaysVisible As Boolean

        Friend Sub New(view As ColumnView)
            mView = view
        End Sub

        Public Property AlwaysVisible As Boolean
            Get
                Return mAlwaysVisible
            End Get
            Set(value As Boolean)
                mAlwaysVisible = value
                mView.OpzioniCambiate(False)
            End Set
        End Property

        ''' <summary>The find panel filters as the user types, whatever the mode.</summary>
        Public Property FindMode As DevExpress.XtraEditors.FindMode

        Public Property FindNullPrompt As String
    End Class

End Namespace

Namespace DevExpress.XtraGrid.Views.Grid

    Public Enum GridMultiSelectMode
        RowSelect = 0
        CellSelect = 1
        CheckBoxRowSelect = 2
    End Enum

    Public Enum GridBestFitMode
        [Default] = 0
        Fast = 1
        Full = 2
    End Enum

    ''' <summary>The table-like view: one line per row, one cell per visible column, optional footer with totals.</summary>
    Public Class GridView
        Inherits DevExpress.XtraGrid.Views.Base.ColumnView

        Public Sub New()
            OptionsBehavior = New GridOptionsBehavior(Me)
            OptionsView = New GridOptionsView(Me)
            OptionsSelection = New GridOptionsSelection(Me)
        End Sub

        Public ReadOnly Property OptionsBehavior As GridOptionsBehavior
        Public ReadOnly Property OptionsView As GridOptionsView
        Public ReadOnly Property OptionsSelection As GridOptionsSelection

        Friend ReadOnly Property CheckBoxMode As Boolean
            Get
                Return OptionsSelection.MultiSelect AndAlso OptionsSelection.MultiSelectMode = GridMultiSelectMode.CheckBoxRowSelect
            End Get
        End Property

        ''' <summary>Shares the width among the visible columns by the width of their contents.</summary>
        Public Sub BestFitColumns()
            If mGridControl IsNot Nothing AndAlso mGridControl.MainView Is Me Then mGridControl.AdattaColonne()
        End Sub
    End Class

    Public Class GridOptionsBehavior
        Private ReadOnly mView As GridView
        Private mEditable As Boolean = True

        Friend Sub New(view As GridView)
            mView = view
        End Sub

        Public Property Editable As Boolean
            Get
                Return mEditable
            End Get
            Set(value As Boolean)
                mEditable = value
                mView.OpzioniCambiate(False)
            End Set
        End Property
    End Class

    Public Class GridOptionsView
        Private ReadOnly mView As GridView
        Private mShowGroupPanel As Boolean = True
        Private mShowFooter As Boolean

        Friend Sub New(view As GridView)
            mView = view
        End Sub

        Public Property ShowGroupPanel As Boolean
            Get
                Return mShowGroupPanel
            End Get
            Set(value As Boolean)
                mShowGroupPanel = value
                mView.OpzioniCambiate(False)
            End Set
        End Property

        Public Property ShowFooter As Boolean
            Get
                Return mShowFooter
            End Get
            Set(value As Boolean)
                mShowFooter = value
                mView.OpzioniCambiate(False)
            End Set
        End Property

        ''' <summary>BestFitColumns always measures every row.</summary>
        Public Property BestFitMode As GridBestFitMode
    End Class

    Public Class GridOptionsSelection
        Private ReadOnly mView As GridView
        Private mMultiSelect As Boolean
        Private mMultiSelectMode As GridMultiSelectMode
        Private mCheckBoxSelectorField As String = ""

        Friend Sub New(view As GridView)
            mView = view
        End Sub

        Public Property MultiSelect As Boolean
            Get
                Return mMultiSelect
            End Get
            Set(value As Boolean)
                mMultiSelect = value
                mView.OpzioniCambiate(True)
            End Set
        End Property

        Public Property MultiSelectMode As GridMultiSelectMode
            Get
                Return mMultiSelectMode
            End Get
            Set(value As GridMultiSelectMode)
                mMultiSelectMode = value
                mView.OpzioniCambiate(True)
            End Set
        End Property

        ''' <summary>Boolean field that holds the check box of each row in CheckBoxRowSelect mode.</summary>
        Public Property CheckBoxSelectorField As String
            Get
                Return mCheckBoxSelectorField
            End Get
            Set(value As String)
                mCheckBoxSelectorField = If(value, "")
                mView.OpzioniCambiate(True)
            End Set
        End Property
    End Class

End Namespace
