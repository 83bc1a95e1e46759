' Stands in for DevExpress WinForms navigation (XtraBars.Navigation.TabPane): a row of tab headers over the selected page.
Imports System.Collections.ObjectModel
Imports System.ComponentModel

Namespace DevExpress.XtraBars.Navigation

    ''' <summary>A page of a TabPane: a panel with the caption shown on its tab.</summary>
    Public Class NavigationPageBase
        Inherits Panel

        Private mCaption As String = ""

        Public Property Caption As String
            Get
                Return mCaption
            End Get
            Set(value As String)
                mCaption = If(value, "")
                If Parent IsNot Nothing Then Parent.Invalidate()
            End Set
        End Property

        Protected Overrides Sub OnEnabledChanged(e As EventArgs)
            MyBase.OnEnabledChanged(e)
            If Parent IsNot Nothing Then Parent.Invalidate()
        End Sub
    End Class

    Public Class TabNavigationPage
        Inherits NavigationPageBase
    End Class

    Public Class NavigationPageCollection
        Inherits Collection(Of NavigationPageBase)
        Private ReadOnly mOwner As TabPane
        Friend Sub New(owner As TabPane)
            mOwner = owner
        End Sub
        Public Sub AddRange(pages As NavigationPageBase())
            For Each p In pages
                Add(p)
            Next
        End Sub
        Protected Overrides Sub InsertItem(index As Integer, item As NavigationPageBase)
            MyBase.InsertItem(index, item)
            mOwner.PageAdded(item)
        End Sub
    End Class

    Public Class SelectedPageChangedEventArgs
        Inherits EventArgs
        Public Sub New(oldPage As NavigationPageBase, page As NavigationPageBase)
            Me.OldPage = oldPage
            Me.Page = page
        End Sub
        Public ReadOnly Property OldPage As NavigationPageBase
        Public ReadOnly Property Page As NavigationPageBase
    End Class

    Public Delegate Sub SelectedPageChangedEventHandler(sender As Object, e As SelectedPageChangedEventArgs)

    ''' <summary>Tabbed container: clicking an enabled tab shows its page and raises SelectedPageChanged.</summary>
    Public Class TabPane
        Inherits Control
        Implements ISupportInitialize

        ''' <summary>
        ''' The header strip is a fixed 30 pixels high whatever the font, and the stub paints it
        ''' itself with hard-coded colours; DevExpress sizes and paints its tab headers from the
        ''' active skin.
        ''' </summary>
        Private Const HeaderHeight As Integer = 30
        Private mSelected As NavigationPageBase
        Private mInitializing As Boolean
        Public Event SelectedPageChanged As SelectedPageChangedEventHandler

        Public Sub New()
            SetStyle(ControlStyles.ResizeRedraw Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint, True)
            Pages = New NavigationPageCollection(Me)
        End Sub

        <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
        Public ReadOnly Property Pages As NavigationPageCollection
        Public Property RegularSize As Size

        <Browsable(False)>
        Public Property SelectedPage As NavigationPageBase
            Get
                Return mSelected
            End Get
            Set(value As NavigationPageBase)
                ' The new page is selected at once. No cancellable SelectedPageChanging event runs
                ' first, whereas DevExpress raises SelectedPageChanging before the change and lets
                ' a handler cancel it.
                If value Is mSelected Then Return
                Dim old = mSelected
                mSelected = value
                ShowSelected()
                If Not mInitializing Then RaiseEvent SelectedPageChanged(Me, New SelectedPageChangedEventArgs(old, value))
            End Set
        End Property

        <Browsable(False)>
        Public Property SelectedPageIndex As Integer
            Get
                Return Pages.IndexOf(mSelected)
            End Get
            Set(value As Integer)
                If value >= 0 AndAlso value < Pages.Count Then SelectedPage = Pages(value) Else SelectedPage = Nothing
            End Set
        End Property

        Public Overrides ReadOnly Property DisplayRectangle As Rectangle
            Get
                Return New Rectangle(0, HeaderHeight, Width, Math.Max(0, Height - HeaderHeight))
            End Get
        End Property

        Friend Sub PageAdded(page As NavigationPageBase)
            If Not Controls.Contains(page) Then Controls.Add(page)
            If mSelected Is Nothing Then
                mSelected = page
            End If
            ShowSelected()
        End Sub

        Protected Overrides Sub OnControlAdded(e As ControlEventArgs)
            MyBase.OnControlAdded(e)
            ShowSelected()
        End Sub

        Private Sub ShowSelected()
            For Each c As Control In Controls
                If TypeOf c Is NavigationPageBase Then
                    c.Bounds = DisplayRectangle
                    c.Visible = c Is mSelected
                End If
            Next
            Invalidate()
        End Sub

        Protected Overrides Sub OnLayout(levent As LayoutEventArgs)
            MyBase.OnLayout(levent)
            For Each c As Control In Controls
                If TypeOf c Is NavigationPageBase Then c.Bounds = DisplayRectangle
            Next
        End Sub

        ''' <summary>Rectangles of the tab headers, one per page.</summary>
        Private Function HeaderRects() As List(Of Rectangle)
            Dim list As New List(Of Rectangle), x = 2
            For Each p In Pages
                Dim w = TextRenderer.MeasureText(p.Caption, Font).Width + 24
                list.Add(New Rectangle(x, 3, w, HeaderHeight - 4))
                x += w + 2
            Next
            Return list
        End Function

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim g = e.Graphics
            Dim rects = HeaderRects()
            For i = 0 To Pages.Count - 1
                Dim p = Pages(i), r = rects(i)
                Dim sel = p Is mSelected
                Using b As New SolidBrush(If(sel, Color.White, Color.FromArgb(228, 234, 243)))
                    g.FillRectangle(b, r)
                End Using
                If sel Then
                    Using pen As New Pen(Color.FromArgb(43, 87, 154), 2)
                        g.DrawLine(pen, r.Left, r.Bottom - 1, r.Right, r.Bottom - 1)
                    End Using
                End If
                TextRenderer.DrawText(g, p.Caption, Font, r, If(p.Enabled, ForeColor, SystemColors.GrayText),
                                      TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
            Next
            Using pen As New Pen(SystemColors.ControlDark)
                g.DrawLine(pen, 0, HeaderHeight - 1, Width, HeaderHeight - 1)
            End Using
        End Sub

        Protected Overrides Sub OnMouseClick(e As MouseEventArgs)
            MyBase.OnMouseClick(e)
            Dim rects = HeaderRects()
            For i = 0 To Pages.Count - 1
                If rects(i).Contains(e.Location) AndAlso Pages(i).Enabled Then
                    SelectedPage = Pages(i)
                    Return
                End If
            Next
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            mInitializing = True
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            mInitializing = False
            ShowSelected()
        End Sub
    End Class

End Namespace
