' Stands in for DevExpress XtraGrid: the GridControl, shown with a WinForms DataGridView.
Imports System.ComponentModel
Imports System.Data
Imports System.Linq
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid

Namespace DevExpress.XtraGrid

    ''' <summary>
    ''' Shows the rows of a DataSet table (DataSource + DataMember), a DataTable or a DataView through
    ''' its MainView. Binding happens at once (or at EndInit inside InitializeComponent) so the view's
    ''' columns and rows are there before the form is shown. Row handles are positions in the grid's
    ''' own DataView, which the DataGridView shows in the same order.
    ''' </summary>
    Partial Public Class GridControl
        Inherits Panel
        Implements ISupportInitialize

        Private ReadOnly mGrid As New DataGridView()
        Private ReadOnly mFooter As New Panel()
        ''' <summary>
        ''' This group panel is an empty strip. Dragging a column header onto it groups nothing,
        ''' unlike the real group panel, which groups the rows by that column.
        ''' </summary>
        Private ReadOnly mGroupPanel As New Panel()
        Private ReadOnly mFindBox As New TextBox()
        Private ReadOnly mNavigator As New Control()
        Private mCheckColumn As DataGridViewCheckBoxColumn
        Private mDataSource As Object
        Private mDataMember As String = ""
        Private mMainView As BaseView
        Private mInitializing As Boolean
        Private mList As DataView
        Private mImpaginando As Boolean

        Public Sub New()
            mGrid.Dock = DockStyle.Fill
            ' An own binding context makes the rows exist as soon as the data is bound, before the
            ' control sits on a shown form.
            mGrid.BindingContext = New BindingContext()
            mGrid.AutoGenerateColumns = False
            mGrid.AllowUserToAddRows = False
            mGrid.AllowUserToDeleteRows = False
            mGrid.AllowUserToResizeRows = False
            mGrid.RowHeadersVisible = False
            mGrid.SelectionMode = DataGridViewSelectionMode.FullRowSelect
            mGrid.BackgroundColor = SystemColors.Window
            mGrid.BorderStyle = BorderStyle.None
            mFooter.Dock = DockStyle.Bottom
            mFooter.Height = 22
            mFooter.BackColor = SystemColors.Control
            mFooter.Visible = False
            mGroupPanel.Dock = DockStyle.Top
            mGroupPanel.Height = 22
            mGroupPanel.BackColor = SystemColors.ControlDark
            mFindBox.Dock = DockStyle.Top
            mFindBox.Visible = False
            mNavigator.Visible = False
            BorderStyle = BorderStyle.FixedSingle
            Controls.Add(mGrid)
            Controls.Add(mFooter)
            Controls.Add(mFindBox)
            Controls.Add(mGroupPanel)
            Controls.Add(mNavigator)
            ' Raised once the DataGridView is done with its own double-click, as a handler may close the form.
            AddHandler mGrid.DoubleClick, Sub(s, e) BeginInvoke(New MethodInvoker(Sub() OnDoubleClick(e)))
            AddHandler mGrid.CellMouseDown, AddressOf Griglia_CellMouseDown
            AddHandler mGrid.CellClick, AddressOf Griglia_CellClick
            AddHandler mGrid.DataError, Sub(s, e) e.ThrowException = False
            AddHandler mGrid.Scroll, Sub(s, e) mFooter.Invalidate()
            AddHandler mGrid.ColumnWidthChanged, Sub(s, e) mFooter.Invalidate()
            AddHandler mGrid.ColumnDisplayIndexChanged, Sub(s, e) mFooter.Invalidate()
            AddHandler mFooter.Paint, AddressOf Footer_Paint
            AddHandler mGrid.SizeChanged, Sub(s, e) Impagina()
            For Each barra In mGrid.Controls.OfType(Of VScrollBar)()
                AddHandler barra.VisibleChanged, Sub(s, e) Impagina()
            Next
            AddHandler mFindBox.TextChanged, Sub(s, e) ApplicaRicerca()
            ' The navigator's menu serves the rows when the grid has none of its own.
            AddHandler mNavigator.ContextMenuStripChanged, Sub(s, e) mGrid.ContextMenuStrip = If(ContextMenuStrip, mNavigator.ContextMenuStrip)
        End Sub

        ''' <summary>
        ''' In this stub only a DataSet, a DataTable or a DataView is bound. Any other source, such
        ''' as a List(Of T) of objects, leaves the grid without rows and Lista as Nothing. The real
        ''' GridControl binds to any IList or IListSource.
        ''' </summary>
        Public Property DataSource As Object
            Get
                Return mDataSource
            End Get
            Set(value As Object)
                mDataSource = value
                Bind()
            End Set
        End Property

        Public Property DataMember As String
            Get
                Return mDataMember
            End Get
            Set(value As String)
                mDataMember = If(value, "")
                Bind()
            End Set
        End Property

        Public Property MainView As BaseView
            Get
                Return mMainView
            End Get
            Set(value As BaseView)
                mMainView = value
                If value IsNot Nothing Then
                    value.mGridControl = Me
                    If Not ViewCollection.Contains(value) Then ViewCollection.Add(value)
                End If
                Bind()
            End Set
        End Property

        Public ReadOnly Property ViewCollection As New List(Of BaseView)

        ''' <summary>
        ''' This stub stores the value but never reads it. The real GridControl uses its menu
        ''' manager for the look of its popup menus.
        ''' </summary>
        Public Property MenuManager As Object

        ''' <summary>The record navigator; like the real one it stays hidden unless switched on, which no form does.</summary>
        Public ReadOnly Property EmbeddedNavigator As Control
            Get
                Return mNavigator
            End Get
        End Property

        ''' <summary>A DataSet still initializing at EndInit adds its tables only at its own EndInit: bind then.</summary>
        Protected Overrides Sub OnHandleCreated(e As EventArgs)
            MyBase.OnHandleCreated(e)
            If mList Is Nothing Then Bind()
        End Sub

        Protected Overrides Sub OnContextMenuStripChanged(e As EventArgs)
            mGrid.ContextMenuStrip = If(ContextMenuStrip, mNavigator.ContextMenuStrip)
            MyBase.OnContextMenuStripChanged(e)
        End Sub

        Public Sub RefreshDataSource()
            Bind()
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            mInitializing = True
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            mInitializing = False
            Bind()
        End Sub

        Private ReadOnly Property Vista As GridView
            Get
                Return TryCast(mMainView, GridView)
            End Get
        End Property

        Friend ReadOnly Property Lista As DataView
            Get
                Return mList
            End Get
        End Property

        Friend ReadOnly Property Griglia As DataGridView
            Get
                Return mGrid
            End Get
        End Property

        ''' <summary>Reads the data source again, fills the view's columns and shows the rows.</summary>
        Friend Sub Bind()
            If mInitializing Then Return
            Dim tabella As DataTable = Nothing
            mList = Nothing
            If TypeOf mDataSource Is DataSet Then
                Dim ds = DirectCast(mDataSource, DataSet)
                If mDataMember <> "" Then
                    If ds.Tables.Contains(mDataMember) Then tabella = ds.Tables(mDataMember)
                ElseIf ds.Tables.Count > 0 Then
                    tabella = ds.Tables(0)
                End If
            ElseIf TypeOf mDataSource Is DataTable Then
                tabella = DirectCast(mDataSource, DataTable)
            ElseIf TypeOf mDataSource Is DataView Then
                ' A DataView source gives only its Table here, so that view's RowFilter and Sort
                ' are dropped. The real GridControl shows the rows of the given DataView itself.
                tabella = DirectCast(mDataSource, DataView).Table
            End If
            If tabella IsNot Nothing Then
                mList = New DataView(tabella)
                AddHandler mList.ListChanged, Sub(s, e) mFooter.Invalidate()
            End If
            If Vista IsNot Nothing Then Vista.PopulateColumns(tabella)
            mFindBox.Text = ""
            CreaColonne()
        End Sub

        ''' <summary>Builds the DataGridView columns from the view's columns and options.</summary>
        Friend Sub CreaColonne()
            If mInitializing Then Return
            mGrid.DataSource = Nothing
            mGrid.Columns.Clear()
            mCheckColumn = Nothing
            Dim v = Vista
            If v IsNot Nothing Then
                If v.CheckBoxMode Then
                    mCheckColumn = New DataGridViewCheckBoxColumn()
                    mCheckColumn.HeaderText = ""
                    mCheckColumn.ReadOnly = True
                    mCheckColumn.Width = 30
                    mCheckColumn.SortMode = DataGridViewColumnSortMode.NotSortable
                    mCheckColumn.DataPropertyName = If(v.OptionsSelection.CheckBoxSelectorField, "")
                    mGrid.Columns.Add(mCheckColumn)
                End If
                For Each col As GridColumn In v.Columns
                    Dim campo = CampoDati(col)
                    Dim dc As DataGridViewColumn
                    If campo IsNot Nothing AndAlso campo.DataType Is GetType(Boolean) Then
                        dc = New DataGridViewCheckBoxColumn()
                    Else
                        dc = New DataGridViewTextBoxColumn()
                        If campo IsNot Nothing AndAlso Numerico(campo.DataType) Then dc.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    End If
                    dc.DataPropertyName = col.FieldName
                    dc.SortMode = DataGridViewColumnSortMode.Automatic
                    dc.MinimumWidth = 20
                    col.mGridColumn = dc
                    mGrid.Columns.Add(dc)
                    AggiornaColonna(col)
                Next
                AggiornaOrdine()
                AggiornaOpzioni()
            End If
            mGrid.DataSource = mList
            mFooter.Invalidate()
        End Sub

        Private Function CampoDati(col As GridColumn) As DataColumn
            If mList Is Nothing OrElse String.IsNullOrEmpty(col.FieldName) Then Return Nothing
            If Not mList.Table.Columns.Contains(col.FieldName) Then Return Nothing
            Return mList.Table.Columns(col.FieldName)
        End Function

        Private Shared Function Numerico(t As Type) As Boolean
            Return t Is GetType(Integer) OrElse t Is GetType(Long) OrElse t Is GetType(Short) OrElse t Is GetType(Byte) OrElse
                t Is GetType(Decimal) OrElse t Is GetType(Double) OrElse t Is GetType(Single)
        End Function

        ''' <summary>Caption, width, visibility and alignment of one column.</summary>
        Friend Sub AggiornaColonna(col As GridColumn)
            Dim dc = col.mGridColumn
            If dc Is Nothing OrElse dc.DataGridView IsNot mGrid Then Return
            Dim campo = CampoDati(col)
            If Not String.IsNullOrEmpty(col.Caption) Then
                dc.HeaderText = col.Caption
            ElseIf campo IsNot Nothing Then
                dc.HeaderText = campo.Caption
            Else
                dc.HeaderText = col.FieldName
            End If
            dc.Visible = col.Visible
            dc.ReadOnly = Vista IsNot Nothing AndAlso Not Vista.OptionsBehavior.Editable
            If col.AppearanceCell.Options.UseTextOptions Then dc.DefaultCellStyle.Alignment = Allineamento(col.AppearanceCell)
            If col.AppearanceHeader.Options.UseTextOptions Then dc.HeaderCell.Style.Alignment = Allineamento(col.AppearanceHeader)
            Impagina()
        End Sub

        Private Shared Function Allineamento(a As DevExpress.Utils.AppearanceObject) As DataGridViewContentAlignment
            Select Case a.ContentAlignment()
                Case ContentAlignment.MiddleCenter : Return DataGridViewContentAlignment.MiddleCenter
                Case ContentAlignment.MiddleRight : Return DataGridViewContentAlignment.MiddleRight
                Case Else : Return DataGridViewContentAlignment.MiddleLeft
            End Select
        End Function

        ''' <summary>Puts the visible columns in VisibleIndex order, after the check box column.</summary>
        Friend Sub AggiornaOrdine()
            Dim v = Vista
            If v Is Nothing OrElse mInitializing Then Return
            Dim i = If(mCheckColumn IsNot Nothing, 1, 0)
            For Each col In v.Columns.Where(Function(c) c.Visible AndAlso c.mGridColumn IsNot Nothing AndAlso c.mGridColumn.DataGridView Is mGrid).OrderBy(Function(c) c.VisibleIndex)
                col.mGridColumn.DisplayIndex = i
                i += 1
            Next
            Impagina()
        End Sub

        ''' <summary>Applies OptionsBehavior, OptionsView, OptionsSelection and OptionsFind.</summary>
        Friend Sub AggiornaOpzioni()
            Dim v = Vista
            If v Is Nothing OrElse mInitializing Then Return
            For Each col As GridColumn In v.Columns
                If col.mGridColumn IsNot Nothing AndAlso col.mGridColumn.DataGridView Is mGrid Then col.mGridColumn.ReadOnly = Not v.OptionsBehavior.Editable
            Next
            mGrid.MultiSelect = v.OptionsSelection.MultiSelect AndAlso Not v.CheckBoxMode
            mFooter.Visible = v.OptionsView.ShowFooter
            mGroupPanel.Visible = v.OptionsView.ShowGroupPanel
            mFindBox.Visible = v.OptionsFind.AlwaysVisible
        End Sub

        ''' <summary>Handles of the selected rows: the ticked ones in check box mode, else the grid's selection.</summary>
        Friend Function RigheSelezionate() As Integer()
            Dim v = Vista
            Dim righe As New List(Of Integer)
            If v IsNot Nothing AndAlso v.CheckBoxMode AndAlso mCheckColumn IsNot Nothing Then
                For Each r As DataGridViewRow In mGrid.Rows
                    Dim valore = r.Cells(mCheckColumn.Index).Value
                    If TypeOf valore Is Boolean AndAlso CBool(valore) Then righe.Add(r.Index)
                Next
            Else
                For Each r As DataGridViewRow In mGrid.SelectedRows
                    righe.Add(r.Index)
                Next
                If righe.Count = 0 AndAlso mGrid.CurrentCell IsNot Nothing Then righe.Add(mGrid.CurrentCell.RowIndex)
                ' With rows and none made current the view keeps its first row focused.
                If righe.Count = 0 AndAlso mGrid.Rows.Count > 0 Then righe.Add(0)
                righe.Sort()
            End If
            Return righe.ToArray()
        End Function

        Friend Sub Ridisegna()
            mGrid.Refresh()
            mFooter.Invalidate()
        End Sub

        ''' <summary>Gives each visible column a share of the width matching its caption and its longest texts.</summary>
        Friend Sub AdattaColonne()
            Dim v = Vista
            If v Is Nothing Then Return
            For Each col As GridColumn In v.Columns
                Dim dc = col.mGridColumn
                If dc Is Nothing OrElse dc.DataGridView IsNot mGrid OrElse Not dc.Visible Then Continue For
                Dim larghezza = TextRenderer.MeasureText(dc.HeaderText, mGrid.Font).Width
                If CampoDati(col) IsNot Nothing Then
                    Dim testi = mList.Cast(Of DataRowView)().Select(Function(r) Convert.ToString(r(col.FieldName)))
                    For Each t In testi.OrderByDescending(Function(x) x.Length).Take(20)
                        larghezza = Math.Max(larghezza, TextRenderer.MeasureText(t, mGrid.Font).Width)
                    Next
                End If
                col.mWidth = larghezza + 10
            Next
            Impagina()
        End Sub

        ''' <summary>Like the real grid, shares the whole width among the visible columns in proportion to their Width.</summary>
        Friend Sub Impagina()
            Dim v = Vista
            If v Is Nothing OrElse mImpaginando Then Return
            Dim colonne = v.Columns.Where(Function(c) c.Visible AndAlso c.mGridColumn IsNot Nothing AndAlso c.mGridColumn.DataGridView Is mGrid).ToList()
            If colonne.Count = 0 Then Return
            Dim spazio = mGrid.ClientSize.Width - If(mCheckColumn Is Nothing, 0, mCheckColumn.Width) - 2
            Dim barra = mGrid.Controls.OfType(Of VScrollBar)().FirstOrDefault()
            If barra IsNot Nothing AndAlso barra.Visible Then spazio -= barra.Width
            Dim pesi = colonne.Sum(Function(c) Math.Max(1, c.Width))
            mImpaginando = True
            Dim usato = 0
            For i = 0 To colonne.Count - 1
                Dim w = If(i = colonne.Count - 1, spazio - usato, CInt(Math.Floor(spazio * Math.Max(1, colonne(i).Width) / pesi)))
                colonne(i).mGridColumn.Width = Math.Max(20, w)
                usato += colonne(i).mGridColumn.Width
            Next
            mImpaginando = False
            mFooter.Invalidate()
        End Sub

        ' A right click selects the row under the mouse before the row menu opens.
        Private Sub Griglia_CellMouseDown(sender As Object, e As DataGridViewCellMouseEventArgs)
            If e.Button <> MouseButtons.Right OrElse e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Return
            If Vista IsNot Nothing AndAlso Vista.CheckBoxMode Then Return
            mGrid.CurrentCell = mGrid.Rows(e.RowIndex).Cells(e.ColumnIndex)
            mGrid.ClearSelection()
            mGrid.Rows(e.RowIndex).Selected = True
        End Sub

        ' A click on the check box flips it straight into the row (or the cell, without a selector field).
        Private Sub Griglia_CellClick(sender As Object, e As DataGridViewCellEventArgs)
            If mCheckColumn Is Nothing OrElse e.ColumnIndex <> mCheckColumn.Index OrElse e.RowIndex < 0 Then Return
            Dim cella = mGrid.Rows(e.RowIndex).Cells(e.ColumnIndex)
            Dim spunta = Not (TypeOf cella.Value Is Boolean AndAlso CBool(cella.Value))
            Dim riga = TryCast(mGrid.Rows(e.RowIndex).DataBoundItem, DataRowView)
            If mCheckColumn.DataPropertyName <> "" AndAlso riga IsNot Nothing Then
                riga.Row(mCheckColumn.DataPropertyName) = spunta
            Else
                cella.Value = spunta
            End If
        End Sub

        ''' <summary>The find panel keeps the rows where a visible column contains the typed text.</summary>
        Private Sub ApplicaRicerca()
            If mList Is Nothing OrElse Vista Is Nothing Then Return
            Dim testo = mFindBox.Text.Trim()
            If testo = "" Then
                mList.RowFilter = ""
            Else
                Dim esc As New System.Text.StringBuilder()
                For Each c In testo
                    Select Case c
                        Case "'"c : esc.Append("''")
                        Case "["c, "]"c, "*"c, "%"c : esc.Append("[").Append(c).Append("]")
                        Case Else : esc.Append(c)
                    End Select
                Next
                Dim condizioni = Vista.Columns.Where(Function(c) c.Visible AndAlso CampoDati(c) IsNot Nothing).
                    Select(Function(c) "CONVERT([" & CampoDati(c).ColumnName & "], 'System.String') LIKE '%" & esc.ToString() & "%'").ToArray()
                mList.RowFilter = If(condizioni.Length = 0, "", String.Join(" OR ", condizioni))
            End If
            mFooter.Invalidate()
        End Sub

        Private Sub Footer_Paint(sender As Object, e As PaintEventArgs)
            Dim v = Vista
            If v Is Nothing Then Return
            For Each col As GridColumn In v.Columns
                If col.Summary.Count = 0 OrElse col.mGridColumn Is Nothing OrElse col.mGridColumn.DataGridView IsNot mGrid OrElse Not col.mGridColumn.Visible Then Continue For
                Dim r = mGrid.GetColumnDisplayRectangle(col.mGridColumn.Index, False)
                If r.Width <= 4 Then Continue For
                TextRenderer.DrawText(e.Graphics, col.TestoTotali(mList), mGrid.Font, New Rectangle(r.X + 2, 2, r.Width - 4, mFooter.Height - 4),
                                      SystemColors.ControlText, TextFormatFlags.Right Or TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis)
            Next
        End Sub

    End Class

End Namespace
