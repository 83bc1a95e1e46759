' Stands in for DevExpress WinForms bars and ribbon (XtraBars, XtraBars.Ribbon): pages of buttons on a TabControl,
' a status bar of labels and progress bars, and the ribbon form that hosts them.
Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Repository

Namespace DevExpress.XtraBars

    Public Enum BarItemLinkAlignment
        [Default] = 0
        Left = 1
        Right = 2
    End Enum

    Public Enum BarItemVisibility
        Always = 0
        Never = 1
        OnlyInCustomizing = 2
        OnlyInRuntime = 3
    End Enum

    Public Class ItemClickEventArgs
        Inherits EventArgs
        Public Sub New(item As BarItem, link As BarItemLink)
            Me.Item = item
            Me.Link = link
        End Sub
        Public ReadOnly Property Item As BarItem
        Public ReadOnly Property Link As BarItemLink
    End Class

    Public Delegate Sub ItemClickEventHandler(sender As Object, e As ItemClickEventArgs)

    ''' <summary>Image of a bar item: bitmap or SVG.</summary>
    Public Class BarItemImageOptions
        Inherits DevExpress.XtraEditors.ImageOptions
    End Class

    ''' <summary>An item shown on a ribbon page group or status bar; the views it is shown in follow its changes.</summary>
    Public MustInherit Class BarItem
        Inherits Component

        Private mCaption As String = ""
        Private mEnabled As Boolean = True
        Private mVisibility As BarItemVisibility = BarItemVisibility.Always
        Friend ReadOnly Views As New List(Of Control)
        Public Event ItemClick As ItemClickEventHandler

        Public Sub New()
            ImageOptions = New BarItemImageOptions()
            AddHandler ImageOptions.Changed, Sub(s, e) UpdateViews()
        End Sub

        <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
        Public ReadOnly Property ImageOptions As BarItemImageOptions
        Public Property Id As Integer
        Public Property Name As String
        Public Property Alignment As BarItemLinkAlignment
        Public Property RibbonStyle As DevExpress.XtraBars.Ribbon.RibbonItemStyles

        Public Property Caption As String
            Get
                Return mCaption
            End Get
            Set(value As String)
                mCaption = If(value, "") : UpdateViews()
            End Set
        End Property

        Public Property Enabled As Boolean
            Get
                Return mEnabled
            End Get
            Set(value As Boolean)
                mEnabled = value : UpdateViews()
            End Set
        End Property

        Public Property Visibility As BarItemVisibility
            Get
                Return mVisibility
            End Get
            Set(value As BarItemVisibility)
                mVisibility = value : UpdateViews()
            End Set
        End Property

        Friend ReadOnly Property IsShown As Boolean
            Get
                Return mVisibility = BarItemVisibility.Always OrElse mVisibility = BarItemVisibility.OnlyInRuntime
            End Get
        End Property

        ''' <summary>Raises ItemClick, as a click on the item does (only when enabled).</summary>
        Public Sub PerformClick()
            If Not mEnabled Then Return
            RaiseEvent ItemClick(Me, New ItemClickEventArgs(Me, New BarItemLink(Me)))
        End Sub

        ''' <summary>Brings every control showing this item up to date.</summary>
        Friend Overridable Sub UpdateViews()
            For Each v In Views
                If TypeOf v Is ProgressBar Then Continue For
                v.Text = mCaption
                v.Enabled = mEnabled
                v.Visible = IsShown
            Next
        End Sub
    End Class

    Public Class BarButtonItem
        Inherits BarItem
    End Class

    Public Class BarStaticItem
        Inherits BarItem
    End Class

    ''' <summary>An editor on a bar; with a RepositoryItemProgressBar it shows EditValue as progress.</summary>
    Public Class BarEditItem
        Inherits BarItem

        Private mEdit As RepositoryItem
        Private mEditValue As Object
        Public Event EditValueChanged As EventHandler

        Public Property EditWidth As Integer = 100

        Public Property Edit As RepositoryItem
            Get
                Return mEdit
            End Get
            Set(value As RepositoryItem)
                If mEdit IsNot Nothing Then RemoveHandler mEdit.PropertiesChanged, AddressOf EditChanged
                mEdit = value
                If mEdit IsNot Nothing Then AddHandler mEdit.PropertiesChanged, AddressOf EditChanged
                UpdateViews()
            End Set
        End Property

        Public Property EditValue As Object
            Get
                Return mEditValue
            End Get
            Set(value As Object)
                mEditValue = value
                UpdateViews()
                RaiseEvent EditValueChanged(Me, EventArgs.Empty)
            End Set
        End Property

        Private Sub EditChanged(sender As Object, e As EventArgs)
            UpdateViews()
        End Sub

        Friend Overrides Sub UpdateViews()
            Dim pb = TryCast(mEdit, RepositoryItemProgressBar)
            For Each v In Views
                Dim bar = TryCast(v, ProgressBar)
                If bar IsNot Nothing AndAlso pb IsNot Nothing Then
                    bar.Minimum = pb.Minimum
                    bar.Maximum = Math.Max(pb.Minimum, pb.Maximum)
                    Dim pos As Integer = bar.Minimum
                    If mEditValue IsNot Nothing AndAlso Not TypeOf mEditValue Is DBNull Then pos = Convert.ToInt32(mEditValue)
                    bar.Value = Math.Max(bar.Minimum, Math.Min(bar.Maximum, pos))
                    bar.Enabled = Enabled
                    bar.Visible = IsShown
                ElseIf bar Is Nothing Then
                    v.Text = If(Caption <> "", Caption, Convert.ToString(mEditValue))
                    v.Enabled = Enabled
                    v.Visible = IsShown
                End If
            Next
        End Sub
    End Class

    Public Class BarItemLink
        Public Sub New(item As BarItem)
            Me.Item = item
        End Sub
        Public ReadOnly Property Item As BarItem
    End Class

    Public Class BarItemLinkCollection
        Inherits Collection(Of BarItemLink)
        Public Overloads Function Add(item As BarItem) As BarItemLink
            Dim l As New BarItemLink(item)
            MyBase.Add(l)
            Return l
        End Function
    End Class

    Public Class BarItems
        Inherits Collection(Of BarItem)
        Public Sub AddRange(items As BarItem())
            For Each i In items
                If i IsNot Nothing AndAlso Not Contains(i) Then Add(i)
            Next
        End Sub
    End Class

    ''' <summary>Button of a bar that does not take the focus from the editor being typed in, as bar items do not.</summary>
    Friend Class BarButtonView
        Inherits Button
        Public Sub New()
            SetStyle(ControlStyles.Selectable, False)
            TabStop = False
            FlatStyle = FlatStyle.Flat
            FlatAppearance.BorderSize = 0
            FlatAppearance.MouseOverBackColor = Color.FromArgb(205, 225, 245)
            BackColor = Color.Transparent
            UseVisualStyleBackColor = False
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraBars.Ribbon

    Public Enum RibbonControlStyle
        [Default] = 0
        Office2007 = 1
        Office2010 = 2
        Office2013 = 3
        Office2019 = 4
    End Enum

    <Flags>
    Public Enum RibbonItemStyles
        [Default] = 0
        Large = 1
        SmallWithText = 2
        SmallWithoutText = 4
        All = 7
    End Enum

    Public Enum ShowPageHeadersMode
        [Default] = 0
        Show = 1
        Hide = 2
        ShowOnMultiplePages = 3
    End Enum

    Public Class RibbonPageGroup
        Inherits Component
        Public Sub New()
            ItemLinks = New BarItemLinkCollection()
        End Sub
        Public ReadOnly Property ItemLinks As BarItemLinkCollection
        Public Property Text As String = ""
        Public Property Name As String
    End Class

    Public Class RibbonPageGroupCollection
        Inherits Collection(Of RibbonPageGroup)
        Public Sub AddRange(groups As RibbonPageGroup())
            For Each g In groups
                Add(g)
            Next
        End Sub
    End Class

    Public Class RibbonPage
        Inherits Component
        Public Sub New()
            Groups = New RibbonPageGroupCollection()
        End Sub
        Public ReadOnly Property Groups As RibbonPageGroupCollection
        Public Property Text As String = ""
        Public Property Name As String
    End Class

    Public Class RibbonPageCollection
        Inherits Collection(Of RibbonPage)
        Public Sub AddRange(pages As RibbonPage())
            For Each p In pages
                Add(p)
            Next
        End Sub
    End Class

    Public Class RepositoryItemCollection
        Inherits Collection(Of RepositoryItem)
        Public Sub AddRange(items As RepositoryItem())
            For Each i In items
                Add(i)
            Next
        End Sub
    End Class

    Public Class RibbonQuickAccessToolbar
        Public Property ShowCustomizeItem As Boolean = True
    End Class

    ''' <summary>Ribbon: one tab per page, each showing its groups of item buttons.</summary>
    Public Class RibbonControl
        Inherits Control
        Implements ISupportInitialize, DevExpress.Utils.Menu.IDXMenuManager

        Private ReadOnly mTabs As TabControl
        Private mBuilt As Boolean

        Public Sub New()
            Items = New BarItems()
            Pages = New RibbonPageCollection()
            RepositoryItems = New RepositoryItemCollection()
            ExpandCollapseItem = New BarButtonItem() With {.Visibility = BarItemVisibility.Never}
            SearchEditItem = New BarStaticItem() With {.Visibility = BarItemVisibility.Never}
            Toolbar = New RibbonQuickAccessToolbar()
            Dock = DockStyle.Top
            Height = 158
            BackColor = Color.FromArgb(243, 246, 251)
            mTabs = New TabControl() With {.Dock = DockStyle.Fill, .TabStop = False}
            Controls.Add(mTabs)
        End Sub

        <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
        Public ReadOnly Property Items As BarItems
        <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
        Public ReadOnly Property Pages As RibbonPageCollection
        <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
        Public ReadOnly Property RepositoryItems As RepositoryItemCollection
        Public ReadOnly Property ExpandCollapseItem As BarButtonItem
        Public ReadOnly Property SearchEditItem As BarItem
        Public ReadOnly Property Toolbar As RibbonQuickAccessToolbar
        Public Property MaxItemId As Integer
        ''' <summary>
        ''' These display options and flags are only stored, and nothing in this stub reads them. In
        ''' DevExpress they change how the ribbon, its page headers and its buttons are drawn.
        ''' </summary>
        Public Property RibbonStyle As RibbonControlStyle
        Public Property ShowApplicationButton As DefaultBoolean
        Public Property ShowDisplayOptionsMenuButton As DefaultBoolean
        Public Property ShowExpandCollapseButton As DefaultBoolean
        Public Property ShowPageHeadersInFormCaption As DefaultBoolean
        Public Property ShowPageHeadersMode As ShowPageHeadersMode
        Public Property ShowToolbarCustomizeItem As Boolean = True
        Public Property AllowMinimizeRibbon As Boolean = True
        Public Property StatusBar As RibbonStatusBar

        Protected Overrides Sub OnHandleCreated(e As EventArgs)
            BuildPages()
            MyBase.OnHandleCreated(e)
        End Sub

        ''' <summary>Creates the tab of each visible page with a box per group and a button per item link.</summary>
        Private Sub BuildPages()
            ' The tabs are made once, when the handle is created, so pages, groups or links added
            ' later never appear. DevExpress updates a shown ribbon when its pages change.
            If mBuilt Then Return
            mBuilt = True
            For Each page In Pages
                Dim tab As New TabPage(page.Text) With {.Tag = page, .BackColor = BackColor}
                Dim flow As New FlowLayoutPanel() With {.Dock = DockStyle.Fill, .WrapContents = False, .AutoScroll = True, .BackColor = BackColor}
                For Each grp In page.Groups
                    flow.Controls.Add(CreateGroupView(grp))
                Next
                tab.Controls.Add(flow)
                mTabs.TabPages.Add(tab)
            Next
        End Sub

        Private Function CreateGroupView(grp As RibbonPageGroup) As Control
            Dim box As New Panel() With {.Height = Math.Max(60, Height - 34), .Margin = New Padding(0, 0, 2, 0)}
            Dim caption As New Label() With {.Text = grp.Text, .Dock = DockStyle.Bottom, .Height = 16, .TextAlign = ContentAlignment.MiddleCenter, .ForeColor = SystemColors.GrayText}
            Dim buttons As New FlowLayoutPanel() With {.Dock = DockStyle.Fill, .FlowDirection = FlowDirection.TopDown, .WrapContents = True}
            For Each link In grp.ItemLinks
                buttons.Controls.Add(CreateItemView(link))
            Next
            box.Controls.Add(buttons)
            box.Controls.Add(caption)
            AddHandler box.Paint, Sub(s, e)
                                      Using p As New Pen(SystemColors.ControlLight)
                                          e.Graphics.DrawLine(p, box.Width - 1, 4, box.Width - 1, box.Height - 4)
                                      End Using
                                  End Sub
            ' width: columns needed by the buttons, as they wrap top to bottom
            Dim rowsH = box.Height - 16 - 6, x = 0, colW = 0, y = 0, total = 0
            For Each c As Control In buttons.Controls
                Dim sz = c.GetPreferredSize(Size.Empty)
                If y + sz.Height > rowsH AndAlso y > 0 Then total += colW + 6 : colW = 0 : y = 0
                colW = Math.Max(colW, sz.Width) : y += sz.Height + 6
            Next
            box.Width = Math.Max(Math.Max(total + colW + 12, TextRenderer.MeasureText(grp.Text, Font).Width + 12), 60)
            Return box
        End Function

        Private Function CreateItemView(link As BarItemLink) As Control
            Dim item = link.Item
            ' Every item becomes a button here, a BarEditItem included, where DevExpress shows the
            ' editor itself. Any style without Large keeps its caption here, SmallWithoutText
            ' included, though DevExpress shows a SmallWithoutText item as its image alone.
            Dim large = (item.RibbonStyle And RibbonItemStyles.Large) <> 0
            Dim btn As New BarButtonView() With {.Text = item.Caption, .AutoSize = True, .AutoSizeMode = AutoSizeMode.GrowAndShrink,
                                                  .Enabled = item.Enabled, .Visible = item.IsShown, .Tag = link}
            Dim img = item.ImageOptions.GetImage(If(large, 32, 16))
            If large Then
                ' large item: picture on top, caption underneath, one column of the group
                btn.AutoSize = False
                btn.Size = New Size(Math.Max(TextRenderer.MeasureText(item.Caption, btn.Font).Width + 12, 48), 32 + btn.Font.Height + 14)
                btn.ImageAlign = ContentAlignment.TopCenter
                btn.TextAlign = ContentAlignment.BottomCenter
                btn.Image = img
            ElseIf img IsNot Nothing Then
                btn.Image = img
                btn.TextImageRelation = TextImageRelation.ImageBeforeText
            End If
            AddHandler btn.Click, Sub(s, e) CType(CType(s, Control).Tag, BarItemLink).Item.PerformClick()
            item.Views.Add(btn)
            Return btn
        End Function

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>Status bar of the ribbon form: captions of static items and progress of edit items, left or right.</summary>
    Public Class RibbonStatusBar
        Inherits Panel

        Private ReadOnly mLeft As FlowLayoutPanel
        Private ReadOnly mRight As FlowLayoutPanel
        Private mBuilt As Boolean

        Public Sub New()
            ItemLinks = New BarItemLinkCollection()
            Dock = DockStyle.Bottom
            Height = 24
            BackColor = Color.FromArgb(230, 235, 243)
            mRight = New FlowLayoutPanel() With {.Dock = DockStyle.Right, .AutoSize = True, .WrapContents = False}
            mLeft = New FlowLayoutPanel() With {.Dock = DockStyle.Fill, .WrapContents = False}
            Controls.Add(mLeft)
            Controls.Add(mRight)
        End Sub

        <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
        Public ReadOnly Property ItemLinks As BarItemLinkCollection
        Public Property Ribbon As RibbonControl

        Protected Overrides Sub OnHandleCreated(e As EventArgs)
            Build()
            MyBase.OnHandleCreated(e)
        End Sub

        Private Sub Build()
            ' Links are turned into controls once, when the handle is created, so links added
            ' afterwards are not shown. DevExpress shows changes to a visible status bar.
            If mBuilt Then Return
            mBuilt = True
            For Each link In ItemLinks
                Dim item = link.Item
                Dim view As Control
                Dim edit = TryCast(item, BarEditItem)
                If edit IsNot Nothing AndAlso TypeOf edit.Edit Is RepositoryItemProgressBar Then
                    view = New ProgressBar() With {.Width = edit.EditWidth, .Height = 16, .Margin = New Padding(3, 4, 3, 0)}
                ElseIf TypeOf item Is BarButtonItem Then
                    Dim b As New BarButtonView() With {.AutoSize = True, .Height = 20, .Margin = New Padding(2, 1, 2, 0)}
                    AddHandler b.Click, Sub(s, e) item.PerformClick()
                    view = b
                Else
                    view = New Label() With {.AutoSize = True, .Margin = New Padding(6, 5, 6, 0)}
                End If
                item.Views.Add(view)
                If item.Alignment = BarItemLinkAlignment.Right Then mRight.Controls.Add(view) Else mLeft.Controls.Add(view)
                item.UpdateViews()
            Next
        End Sub
    End Class

    ''' <summary>Form hosting a ribbon on top and its status bar at the bottom.</summary>
    Public Class RibbonForm
        Inherits DevExpress.XtraEditors.XtraForm

        Private mRibbon As RibbonControl
        Private mStatusBar As RibbonStatusBar

        Public Property Ribbon As RibbonControl
            Get
                Return mRibbon
            End Get
            Set(value As RibbonControl)
                mRibbon = value
                If value IsNot Nothing Then value.Dock = DockStyle.Top
            End Set
        End Property

        Public Property StatusBar As RibbonStatusBar
            Get
                Return mStatusBar
            End Get
            Set(value As RibbonStatusBar)
                mStatusBar = value
                If value IsNot Nothing Then value.Dock = DockStyle.Bottom
            End Set
        End Property
    End Class

End Namespace
