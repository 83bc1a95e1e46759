' Stands in for DevExpress WinForms editors (XtraEditors): each editor is built on the WinForms control doing the same work.
Imports System.ComponentModel
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository

Namespace DevExpress.Data.Mask

    ''' <summary>Marks a numeric mask (digits only for "d").</summary>
    Public Class NumericMaskManager
    End Class

    ''' <summary>Marks a simple positional mask ("0" = digit, others literal).</summary>
    Public Class SimpleMaskManager
    End Class

End Namespace

Namespace DevExpress.XtraEditors.Controls

    ''' <summary>
    ''' Only three kinds exist here, and ButtonEdit.ApplyProperties draws every kind other than
    ''' Combo as an ellipsis; DevExpress defines many more kinds, each with its own glyph.
    ''' </summary>
    Public Enum ButtonPredefines
        Glyph = 0
        Ellipsis = 1
        Combo = 2
    End Enum

    Public Enum TextEditStyles
        Standard = 0
        DisableTextEditor = 1
        HideTextEditor = 2
    End Enum

    Public Enum EditValueChangedFiringMode
        [Default] = 0
        Buffered = 1
    End Enum

    Public Class EditorButton
        Public Sub New()
            Me.New(ButtonPredefines.Ellipsis)
        End Sub
        Public Sub New(kind As ButtonPredefines)
            Me.Kind = kind
        End Sub
        Public Property Kind As ButtonPredefines
    End Class

    Public Class EditorButtonCollection
        Inherits System.Collections.ObjectModel.Collection(Of EditorButton)
        Public Event CollectionChanged As EventHandler
        Public Sub AddRange(buttons As EditorButton())
            For Each b In buttons
                Add(b)
            Next
        End Sub
        Protected Overrides Sub InsertItem(index As Integer, item As EditorButton)
            MyBase.InsertItem(index, item)
            RaiseEvent CollectionChanged(Me, EventArgs.Empty)
        End Sub
    End Class

    ''' <summary>Item of an image combo: the description is shown, the value is the EditValue.</summary>
    Public Class ImageComboBoxItem
        Public Sub New(description As String, value As Object, imageIndex As Integer)
            Me.Description = description
            Me.Value = value
            Me.ImageIndex = imageIndex
        End Sub
        Public Property Description As String
        Public Property Value As Object
        Public Property ImageIndex As Integer
        Public Overrides Function ToString() As String
            Return Description
        End Function
    End Class

    Public Class ImageComboBoxItemCollection
        Private ReadOnly mOwner As ComboBox
        Friend Sub New(owner As ComboBox)
            mOwner = owner
        End Sub
        Public Function Add(description As String, value As Object, imageIndex As Integer) As ImageComboBoxItem
            Dim it As New ImageComboBoxItem(description, value, imageIndex)
            mOwner.Items.Add(it)
            Return it
        End Function
        Public Sub Clear()
            mOwner.Items.Clear()
        End Sub
        Public ReadOnly Property Count As Integer
            Get
                Return mOwner.Items.Count
            End Get
        End Property
        Default Public ReadOnly Property Item(index As Integer) As ImageComboBoxItem
            Get
                Return TryCast(mOwner.Items(index), ImageComboBoxItem)
            End Get
        End Property
    End Class

    Public Class ButtonPressedEventArgs
        Inherits EventArgs
        Public Sub New(button As EditorButton)
            Me.Button = button
        End Sub
        Public ReadOnly Property Button As EditorButton
    End Class

    Public Delegate Sub ButtonPressedEventHandler(sender As Object, e As ButtonPressedEventArgs)

    ''' <summary>Mask settings set by name as the designers do: MaskManagerType, mask, MaskManagerSignature.</summary>
    Public Class MaskSettings
        Private ReadOnly mValues As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
        Public Event Changed As EventHandler

        Public Sub [Set](name As String, value As Object)
            mValues(name) = value
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub

        Public Function [Get](name As String) As Object
            Dim v As Object = Nothing
            mValues.TryGetValue(name, v)
            Return v
        End Function

        Public ReadOnly Property MaskExpression As String
            Get
                Return CStr([Get]("mask"))
            End Get
        End Property

        Public ReadOnly Property IsNumeric As Boolean
            Get
                Return Object.Equals([Get]("MaskManagerType"), GetType(DevExpress.Data.Mask.NumericMaskManager))
            End Get
        End Property

        Public ReadOnly Property IsSimple As Boolean
            Get
                Return Object.Equals([Get]("MaskManagerType"), GetType(DevExpress.Data.Mask.SimpleMaskManager))
            End Get
        End Property

        Public ReadOnly Property IgnoreMaskBlank As Boolean
            Get
                Dim s = CStr([Get]("MaskManagerSignature"))
                Return s IsNot Nothing AndAlso s.IndexOf("ignoreMaskBlank=True", StringComparison.OrdinalIgnoreCase) >= 0
            End Get
        End Property

        ''' <summary>True when the character may be typed at that position of the text.</summary>
        Public Function Accepts(ch As Char, position As Integer) As Boolean
            ' Any numeric mask takes only digits here, whatever its expression. Signs and decimal
            ' separators are refused even for a mask such as "n2", which allows them in
            ' DevExpress.
            If IsNumeric Then Return Char.IsDigit(ch)
            If IsSimple Then
                Dim m = MaskExpression
                If position >= m.Length Then Return False
                ' Here "9" requires a digit just as "0" does, and every other character must match
                ' the mask literally. In DevExpress simple masks, "9" is an optional digit, and
                ' other characters such as "L" or "a" have their own meanings.
                If m(position) = "0"c OrElse m(position) = "9"c Then Return Char.IsDigit(ch)
                Return ch = m(position)
            End If
            Return True
        End Function

        ''' <summary>A finished text: empty (when blanks are allowed) or every position filled.</summary>
        Public Function IsComplete(text As String) As Boolean
            If Not IsSimple Then Return True
            If text = "" Then Return IgnoreMaskBlank
            Dim m = MaskExpression
            If text.Length <> m.Length Then Return False
            For i = 0 To m.Length - 1
                If Not Accepts(text(i), i) Then Return False
            Next
            Return True
        End Function

        ''' <summary>Literal characters of a simple mask that follow the given position.</summary>
        Public Function LiteralsAt(position As Integer) As String
            If Not IsSimple Then Return ""
            Dim m = MaskExpression, s = ""
            Do While position < m.Length AndAlso m(position) <> "0"c AndAlso m(position) <> "9"c
                s &= m(position) : position += 1
            Loop
            Return s
        End Function
    End Class

End Namespace

Namespace DevExpress.XtraEditors.Repository

    Partial Public Class RepositoryItem
        Implements ISupportInitialize
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            OnPropertiesChanged()
        End Sub
    End Class

    Public Class RepositoryItemTextEdit
        Inherits RepositoryItem
        Private mMaxLength As Integer
        Private mCharacterCasing As CharacterCasing = CharacterCasing.Normal
        Private mReadOnly As Boolean

        Public Sub New()
            MaskSettings = New MaskSettings()
            AddHandler MaskSettings.Changed, Sub(s, e) OnPropertiesChanged()
        End Sub

        Public ReadOnly Property MaskSettings As MaskSettings
        ''' <summary>
        ''' The firing mode is only stored. TextEdit.OnTextChanged raises EditValueChanged at once
        ''' on every text change, while DevExpress in Buffered mode raises it only after a pause in
        ''' typing.
        ''' </summary>
        Public Property EditValueChangedFiringMode As EditValueChangedFiringMode

        Public Property MaxLength As Integer
            Get
                Return mMaxLength
            End Get
            Set(value As Integer)
                mMaxLength = value : OnPropertiesChanged()
            End Set
        End Property
        Public Property CharacterCasing As CharacterCasing
            Get
                Return mCharacterCasing
            End Get
            Set(value As CharacterCasing)
                mCharacterCasing = value : OnPropertiesChanged()
            End Set
        End Property
        Public Property [ReadOnly] As Boolean
            Get
                Return mReadOnly
            End Get
            Set(value As Boolean)
                mReadOnly = value : OnPropertiesChanged()
            End Set
        End Property
    End Class

    Public Class RepositoryItemButtonEdit
        Inherits RepositoryItemTextEdit
        Private mTextEditStyle As TextEditStyles
        Public Sub New()
            Buttons = New EditorButtonCollection()
            AddHandler Buttons.CollectionChanged, Sub(s, e) OnPropertiesChanged()
        End Sub
        Public ReadOnly Property Buttons As EditorButtonCollection
        Public Property TextEditStyle As TextEditStyles
            Get
                Return mTextEditStyle
            End Get
            Set(value As TextEditStyles)
                mTextEditStyle = value : OnPropertiesChanged()
            End Set
        End Property
    End Class

    Public Class RepositoryItemComboBox
        Inherits RepositoryItemButtonEdit
        Private ReadOnly mOwner As ComboBox
        Friend Sub New(owner As ComboBox)
            mOwner = owner
        End Sub
        ''' <summary>The list offered by the combo.</summary>
        Public ReadOnly Property Items As ComboBox.ObjectCollection
            Get
                Return mOwner.Items
            End Get
        End Property
    End Class

    ''' <summary>Settings of a combo whose items carry a description and a value.</summary>
    Public Class RepositoryItemImageComboBox
        Inherits RepositoryItemComboBox
        Private ReadOnly mItems As ImageComboBoxItemCollection
        Friend Sub New(owner As ComboBox)
            MyBase.New(owner)
            mItems = New ImageComboBoxItemCollection(owner)
        End Sub
        Public Shadows ReadOnly Property Items As ImageComboBoxItemCollection
            Get
                Return mItems
            End Get
        End Property
    End Class

    Public Class RepositoryItemSpinEdit
        Inherits RepositoryItemButtonEdit
        Private mMinValue As Decimal = 0D
        Private mMaxValue As Decimal = 0D
        Public Property MinValue As Decimal
            Get
                Return mMinValue
            End Get
            Set(value As Decimal)
                mMinValue = value : OnPropertiesChanged()
            End Set
        End Property
        Public Property MaxValue As Decimal
            Get
                Return mMaxValue
            End Get
            Set(value As Decimal)
                mMaxValue = value : OnPropertiesChanged()
            End Set
        End Property
    End Class

    Public Class RepositoryItemMemoEdit
        Inherits RepositoryItemTextEdit
    End Class

    Public Class RepositoryItemCheckEdit
        Inherits RepositoryItem
        Private mCaption As String = ""
        Public Property Caption As String
            Get
                Return mCaption
            End Get
            Set(value As String)
                mCaption = value : OnPropertiesChanged()
            End Set
        End Property
    End Class

    Public Class RepositoryItemTrackBar
        Inherits RepositoryItem
        Private mOrientation As Orientation = Orientation.Horizontal
        Public Sub New()
            LabelAppearance = New AppearanceObject()
        End Sub
        Public ReadOnly Property LabelAppearance As AppearanceObject
        Public Property Orientation As Orientation
            Get
                Return mOrientation
            End Get
            Set(value As Orientation)
                mOrientation = value : OnPropertiesChanged()
            End Set
        End Property
    End Class

End Namespace

Namespace DevExpress.XtraEditors

    ''' <summary>Form with the icon and appearance options of the designers.</summary>
    Public Class XtraForm
        Inherits Form

        Public Sub New()
            IconOptions = New FormIconOptions(Me)
            Appearance = New AppearanceObject()
            AddHandler Appearance.Changed, Sub(s, e) Appearance.ApplyTo(Me)
        End Sub

        <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
        Public ReadOnly Property IconOptions As FormIconOptions
        <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
        Public ReadOnly Property Appearance As AppearanceObject

        ''' <summary>A form shown is activated: without a window manager Mono raises no Activated, so it is raised here.</summary>
        Protected Overrides Sub OnShown(e As EventArgs)
            MyBase.OnShown(e)
            If ActiveForm IsNot Me Then OnActivated(e)
        End Sub
    End Class

    ''' <summary>Sets the form icon from an Image or an SVG image.</summary>
    Public Class FormIconOptions
        Private ReadOnly mForm As Form
        Private mImage As Image
        Private mSvgImage As DevExpress.Utils.Svg.SvgImage
        Friend Sub New(f As Form)
            mForm = f
        End Sub
        Public Property Image As Image
            Get
                Return mImage
            End Get
            Set(value As Image)
                mImage = value
                If value IsNot Nothing Then SetIcon(value)
            End Set
        End Property
        Public Property SvgImage As DevExpress.Utils.Svg.SvgImage
            Get
                Return mSvgImage
            End Get
            Set(value As DevExpress.Utils.Svg.SvgImage)
                mSvgImage = value
                If value IsNot Nothing AndAlso mImage Is Nothing Then SetIcon(value.Render(16))
            End Set
        End Property
        Private Sub SetIcon(img As Image)
            Try
                Using bmp As New Bitmap(img, New Size(32, 32))
                    mForm.Icon = Icon.FromHandle(bmp.GetHicon())
                End Using
            Catch
            End Try
        End Sub
    End Class

    ''' <summary>Image of a button: a bitmap or an SVG image (rendered small).</summary>
    Public Class ImageOptions
        Private mImage As Image
        Private mSvgImage As DevExpress.Utils.Svg.SvgImage
        Public Event Changed As EventHandler
        Public Property Image As Image
            Get
                Return mImage
            End Get
            Set(value As Image)
                mImage = value : RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property
        Public Property SvgImage As DevExpress.Utils.Svg.SvgImage
            Get
                Return mSvgImage
            End Get
            Set(value As DevExpress.Utils.Svg.SvgImage)
                mSvgImage = value : RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property
        ''' <summary>The picture to show, scaled to the given side.</summary>
        Public Function GetImage(side As Integer) As Image
            If mImage IsNot Nothing Then Return New Bitmap(mImage, New Size(side, side))
            If mSvgImage IsNot Nothing Then Return mSvgImage.Render(side)
            Return Nothing
        End Function
    End Class

    ''' <summary>Captioned panel: caption band on top, children below it.</summary>
    Public Class GroupControl
        Inherits Panel
        Implements ISupportInitialize

        Private Const CaptionHeight As Integer = 21
        Private mGroupStyle As GroupStyle

        Public Sub New()
            SetStyle(ControlStyles.ResizeRedraw Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint, True)
            Appearance = New AppearanceObject()
            AppearanceCaption = New AppearanceObject()
            AddHandler Appearance.Changed, Sub(s, e) Appearance.ApplyTo(Me)
            AddHandler AppearanceCaption.Changed, Sub(s, e) Invalidate()
        End Sub

        <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
        Public ReadOnly Property Appearance As AppearanceObject
        <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
        Public ReadOnly Property AppearanceCaption As AppearanceObject
        Public Property ShowCaption As Boolean = True

        Public Property GroupStyle As GroupStyle
            Get
                Return mGroupStyle
            End Get
            Set(value As GroupStyle)
                mGroupStyle = value : Invalidate()
            End Set
        End Property

        <Browsable(True), EditorBrowsable(EditorBrowsableState.Always), DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)>
        Public Overrides Property Text As String
            Get
                Return MyBase.Text
            End Get
            Set(value As String)
                MyBase.Text = value : Invalidate()
            End Set
        End Property

        Public Overrides ReadOnly Property DisplayRectangle As Rectangle
            Get
                Dim top = If(ShowCaption, CaptionHeight + 2, 2)
                Return New Rectangle(2, top, Math.Max(0, Width - 4), Math.Max(0, Height - top - 2))
            End Get
        End Property

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim g = e.Graphics
            Using p As New Pen(SystemColors.ControlDark)
                g.DrawRectangle(p, 0, 0, Width - 1, Height - 1)
            End Using
            If ShowCaption Then
                Dim band = New Rectangle(1, 1, Width - 2, CaptionHeight)
                Dim back = If(mGroupStyle = GroupStyle.Title, Color.FromArgb(214, 225, 240), SystemColors.ControlLight)
                Using b As New SolidBrush(back)
                    g.FillRectangle(b, band)
                End Using
                Dim f = If(AppearanceCaption.Font, Font)
                TextRenderer.DrawText(g, Text, f, New Rectangle(6, 1, Width - 10, CaptionHeight), ForeColor,
                                      TextFormatFlags.Left Or TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis)
            End If
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>Push button with image options, appearance and a tooltip text.</summary>
    Public Class SimpleButton
        Inherits Button

        Private Shared sToolTip As ToolTip
        Private mToolTip As String = ""

        Public Sub New()
            ImageOptions = New ImageOptions()
            Appearance = New AppearanceObject()
            AddHandler ImageOptions.Changed, Sub(s, e) ShowImage()
            AddHandler Appearance.Changed, Sub(s, e) Appearance.ApplyTo(Me)
        End Sub

        <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
        Public ReadOnly Property ImageOptions As ImageOptions
        <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
        Public ReadOnly Property Appearance As AppearanceObject

        Public Property ToolTip As String
            Get
                Return mToolTip
            End Get
            Set(value As String)
                mToolTip = value
                If sToolTip Is Nothing Then sToolTip = New ToolTip()
                sToolTip.SetToolTip(Me, value)
            End Set
        End Property

        Private Sub ShowImage()
            Image = ImageOptions.GetImage(16)
            If Image IsNot Nothing Then
                ImageAlign = ContentAlignment.MiddleLeft
                TextImageRelation = TextImageRelation.ImageBeforeText
            End If
        End Sub
    End Class

    ''' <summary>Single-line text editor; Properties carry length, casing, read-only and mask.</summary>
    Public Class TextEdit
        Inherits TextBox
        Implements ISupportInitialize

        Private ReadOnly mProperties As RepositoryItemTextEdit
        Public Event EditValueChanged As EventHandler

        Public Sub New()
            mProperties = CreateProperties()
            AddHandler mProperties.PropertiesChanged, Sub(s, e) ApplyProperties()
        End Sub

        Protected Overridable Function CreateProperties() As RepositoryItemTextEdit
            Return New RepositoryItemTextEdit()
        End Function

        <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
        Public ReadOnly Property Properties As RepositoryItemTextEdit
            Get
                Return mProperties
            End Get
        End Property

        Public Property MenuManager As DevExpress.Utils.Menu.IDXMenuManager

        ''' <summary>The value held: the text.</summary>
        <Browsable(False)>
        Public Property EditValue As Object
            Get
                ' EditValue is always the text here. A number or date that is set comes back as a
                ' string, and Nothing or DBNull comes back as an empty string; a DevExpress
                ' TextEdit keeps the object that was set.
                Return Text
            End Get
            Set(value As Object)
                Text = If(value Is Nothing OrElse TypeOf value Is DBNull, "", Convert.ToString(value))
            End Set
        End Property

        Protected Overridable Sub ApplyProperties()
            If mProperties.MaxLength > 0 Then MaxLength = mProperties.MaxLength Else MaxLength = 32767
            CharacterCasing = mProperties.CharacterCasing
            [ReadOnly] = mProperties.ReadOnly
            If mProperties.Appearance.Options.UseTextOptions Then TextAlign = mProperties.Appearance.HorizontalAlignment()
            mProperties.Appearance.ApplyTo(Me)
        End Sub

        Protected Overrides Sub OnTextChanged(e As EventArgs)
            MyBase.OnTextChanged(e)
            RaiseEvent EditValueChanged(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub OnKeyPress(e As KeyPressEventArgs)
            MyBase.OnKeyPress(e)
            If e.Handled OrElse Char.IsControl(e.KeyChar) OrElse [ReadOnly] Then Return
            Dim m = mProperties.MaskSettings
            If Not (m.IsNumeric OrElse m.IsSimple) Then Return
            Dim pos = SelectionStart
            If m.IsSimple Then
                ' literals of the mask are written for the user; the typed character must fit the next free slot
                Dim typed = Text.Substring(0, pos) & m.LiteralsAt(pos)
                If Not m.Accepts(e.KeyChar, typed.Length) AndAlso Not (m.LiteralsAt(pos) <> "" AndAlso m.LiteralsAt(pos).StartsWith(e.KeyChar)) Then
                    e.Handled = True
                    Return
                End If
                If m.LiteralsAt(pos) <> "" AndAlso SelectionLength = 0 AndAlso pos = Text.Length Then
                    Text = typed
                    SelectionStart = Text.Length
                    If m.LiteralsAt(pos).StartsWith(e.KeyChar) Then e.Handled = True
                End If
            ElseIf Not m.Accepts(e.KeyChar, pos) Then
                e.Handled = True
            End If
        End Sub

        Protected Overrides Sub OnValidating(e As CancelEventArgs)
            Dim m = mProperties.MaskSettings
            If m.IsSimple AndAlso Modified AndAlso Not m.IsComplete(Text) Then
                e.Cancel = True
                Return
            End If
            If m.IsNumeric AndAlso Text <> "" AndAlso Not Text.All(AddressOf Char.IsDigit) Then
                e.Cancel = True
                Return
            End If
            MyBase.OnValidating(e)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            ApplyProperties()
        End Sub
    End Class

    ''' <summary>Multi-line text editor.</summary>
    Public Class MemoEdit
        Inherits TextEdit
        Public Sub New()
            Multiline = True
            ScrollBars = ScrollBars.Vertical
        End Sub
        Protected Overrides Function CreateProperties() As RepositoryItemTextEdit
            Return New RepositoryItemMemoEdit()
        End Function
    End Class

    ''' <summary>Text editor with buttons at its right edge; a click on one raises ButtonClick.</summary>
    Public Class ButtonEdit
        Inherits TextEdit

        Private ReadOnly mButtons As New List(Of Button)
        Public Event ButtonClick As ButtonPressedEventHandler

        Protected Overrides Function CreateProperties() As RepositoryItemTextEdit
            Return New RepositoryItemButtonEdit()
        End Function

        <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
        Public Shadows ReadOnly Property Properties As RepositoryItemButtonEdit
            Get
                Return CType(MyBase.Properties, RepositoryItemButtonEdit)
            End Get
        End Property

        Protected Overrides Sub ApplyProperties()
            MyBase.ApplyProperties()
            If mButtons.Count = Properties.Buttons.Count Then Return
            For Each b In mButtons
                If b.Parent IsNot Nothing Then b.Parent.Controls.Remove(b)
                b.Dispose()
            Next
            mButtons.Clear()
            For Each eb In Properties.Buttons
                Dim btn As New Button With {.Width = 20, .Cursor = Cursors.Default, .TabStop = False, .Tag = eb}
                Dim glyph = If(eb.Kind = ButtonPredefines.Combo, "v", "...")
                AddHandler btn.Paint, Sub(s, e) TextRenderer.DrawText(e.Graphics, glyph, btn.Font, btn.ClientRectangle, btn.ForeColor,
                                                                         TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter Or TextFormatFlags.NoPadding)
                AddHandler btn.Click, Sub(s, e) PerformButtonClick(CType(CType(s, Button).Tag, EditorButton))
                mButtons.Add(btn)
            Next
            PlaceButtons()
        End Sub

        ''' <summary>The buttons sit over the right end of the text box, in the same container.</summary>
        Private Sub PlaceButtons()
            ' DevExpress draws editor buttons inside the editor itself. Here they are separate
            ' Button controls placed in the editor's parent, so every move, resize, reparenting,
            ' visibility or enabled change of the editor must move and update them too.
            Dim x = Right - 1
            For Each b In mButtons
                If b.Parent IsNot Parent Then
                    If b.Parent IsNot Nothing Then b.Parent.Controls.Remove(b)
                    If Parent IsNot Nothing Then Parent.Controls.Add(b)
                End If
                x -= b.Width
                b.Bounds = New Rectangle(x, Top + 1, b.Width, Math.Max(4, Height - 2))
                b.Anchor = Anchor And Not AnchorStyles.Left Or If((Anchor And AnchorStyles.Right) <> 0, AnchorStyles.Right, AnchorStyles.Left)
                b.Visible = Visible
                b.Enabled = Enabled AndAlso Not [ReadOnly]
                b.BringToFront()
            Next
        End Sub

        Protected Overrides Sub OnParentChanged(e As EventArgs)
            MyBase.OnParentChanged(e)
            PlaceButtons()
        End Sub

        Protected Overrides Sub OnLocationChanged(e As EventArgs)
            MyBase.OnLocationChanged(e)
            PlaceButtons()
        End Sub

        Protected Overrides Sub OnSizeChanged(e As EventArgs)
            MyBase.OnSizeChanged(e)
            PlaceButtons()
        End Sub

        Protected Overrides Sub OnVisibleChanged(e As EventArgs)
            MyBase.OnVisibleChanged(e)
            PlaceButtons()
        End Sub

        Protected Overrides Sub OnEnabledChanged(e As EventArgs)
            MyBase.OnEnabledChanged(e)
            PlaceButtons()
        End Sub

        Private Sub PerformButtonClick(button As EditorButton)
            RaiseEvent ButtonClick(Me, New ButtonPressedEventArgs(button))
        End Sub
    End Class

    ''' <summary>Drop-down list editor; DisableTextEditor lets the user pick from the list only.</summary>
    Public Class ComboBoxEdit
        Inherits ComboBox
        Implements ISupportInitialize

        Private ReadOnly mProperties As RepositoryItemComboBox
        Public Event EditValueChanged As EventHandler

        Public Sub New()
            mProperties = CreateProperties()
            AddHandler mProperties.PropertiesChanged, Sub(s, e) ApplyProperties()
        End Sub

        Protected Overridable Function CreateProperties() As RepositoryItemComboBox
            Return New RepositoryItemComboBox(Me)
        End Function

        <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
        Public ReadOnly Property Properties As RepositoryItemComboBox
            Get
                Return mProperties
            End Get
        End Property

        Public Property MenuManager As DevExpress.Utils.Menu.IDXMenuManager

        ''' <summary>The value chosen: the Value of an image item, else the item itself, else the text typed.</summary>
        <Browsable(False)>
        Public Property EditValue As Object
            Get
                Dim ic = TryCast(SelectedItem, ImageComboBoxItem)
                If ic IsNot Nothing Then Return ic.Value
                If SelectedIndex >= 0 Then Return SelectedItem
                If Text = "" Then Return Nothing
                Return Text
            End Get
            Set(value As Object)
                For j = 0 To Items.Count - 1
                    Dim ic = TryCast(Items(j), ImageComboBoxItem)
                    If ic IsNot Nothing AndAlso Object.Equals(ic.Value, value) Then
                        SelectedIndex = j
                        Return
                    End If
                Next
                Dim s = If(value Is Nothing OrElse TypeOf value Is DBNull, "", Convert.ToString(value))
                Dim i = FindStringExact(s)
                If i >= 0 Then
                    SelectedIndex = i
                ElseIf DropDownStyle = ComboBoxStyle.DropDownList Then
                    SelectedIndex = -1
                Else
                    SelectedIndex = -1
                    Text = s
                End If
            End Set
        End Property

        <Browsable(True)>
        Public Overrides Property Text As String
            Get
                Return MyBase.Text
            End Get
            Set(value As String)
                If DropDownStyle = ComboBoxStyle.DropDownList Then
                    SelectedIndex = FindStringExact(If(value, ""))
                Else
                    MyBase.Text = value
                End If
            End Set
        End Property

        Private Sub ApplyProperties()
            ' The value is kept apart from the list, as a cleared and refilled list keeps it; DisableTextEditor only refuses typing (OnKeyPress).
            Dim style = ComboBoxStyle.DropDown
            If DropDownStyle <> style Then DropDownStyle = style
            If mProperties.MaxLength > 0 AndAlso style = ComboBoxStyle.DropDown Then MaxLength = mProperties.MaxLength
            mProperties.Appearance.ApplyTo(Me)
        End Sub

        Protected Overrides Sub OnSelectedIndexChanged(e As EventArgs)
            MyBase.OnSelectedIndexChanged(e)
            RaiseEvent EditValueChanged(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub OnKeyPress(e As KeyPressEventArgs)
            If mProperties.TextEditStyle <> TextEditStyles.Standard Then e.Handled = True
            MyBase.OnKeyPress(e)
        End Sub

        Protected Overrides Sub OnTextChanged(e As EventArgs)
            MyBase.OnTextChanged(e)
            If SelectedIndex < 0 Then RaiseEvent EditValueChanged(Me, EventArgs.Empty)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            ApplyProperties()
        End Sub
    End Class

    ''' <summary>Check box; Properties.Caption is its text.</summary>
    Public Class CheckEdit
        Inherits CheckBox
        Implements ISupportInitialize

        Private ReadOnly mProperties As New RepositoryItemCheckEdit()
        Public Event EditValueChanged As EventHandler

        Public Sub New()
            AddHandler mProperties.PropertiesChanged, Sub(s, e)
                                                          Text = mProperties.Caption
                                                          mProperties.Appearance.ApplyTo(Me)
                                                      End Sub
        End Sub

        <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
        Public ReadOnly Property Properties As RepositoryItemCheckEdit
            Get
                Return mProperties
            End Get
        End Property

        Public Property MenuManager As DevExpress.Utils.Menu.IDXMenuManager

        <Browsable(False)>
        Public Property EditValue As Object
            Get
                Return Checked
            End Get
            Set(value As Object)
                Checked = value IsNot Nothing AndAlso Not TypeOf value Is DBNull AndAlso CBool(value)
            End Set
        End Property

        Protected Overrides Sub OnCheckedChanged(e As EventArgs)
            MyBase.OnCheckedChanged(e)
            RaiseEvent EditValueChanged(Me, EventArgs.Empty)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>Numeric up/down editor between MinValue and MaxValue.</summary>
    Public Class SpinEdit
        Inherits NumericUpDown

        Private ReadOnly mProperties As New RepositoryItemSpinEdit()
        Public Event EditValueChanged As EventHandler

        Public Sub New()
            AddHandler mProperties.PropertiesChanged, Sub(s, e) ApplyProperties()
        End Sub

        <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
        Public ReadOnly Property Properties As RepositoryItemSpinEdit
            Get
                Return mProperties
            End Get
        End Property

        Public Property MenuManager As DevExpress.Utils.Menu.IDXMenuManager

        <Browsable(False)>
        Public Property EditValue As Object
            Get
                Return Value
            End Get
            Set(v As Object)
                Dim d = If(v Is Nothing OrElse TypeOf v Is DBNull, Minimum, Convert.ToDecimal(v))
                Value = Math.Max(Minimum, Math.Min(Maximum, d))
            End Set
        End Property

        Private Sub ApplyProperties()
            ' The limits are applied only when MaxValue is above MinValue. With both left at 0,
            ' the NumericUpDown keeps its own default range of 0 to 100, while DevExpress treats
            ' MinValue and MaxValue both at 0 as no limit.
            If mProperties.MaxValue > mProperties.MinValue Then
                Dim v = Value
                Minimum = mProperties.MinValue
                Maximum = mProperties.MaxValue
                Value = Math.Max(Minimum, Math.Min(Maximum, v))
            End If
            [ReadOnly] = mProperties.ReadOnly OrElse mProperties.TextEditStyle <> TextEditStyles.Standard
            InterceptArrowKeys = True
            mProperties.Appearance.ApplyTo(Me)
        End Sub

        Protected Overrides Sub OnValueChanged(e As EventArgs)
            MyBase.OnValueChanged(e)
            RaiseEvent EditValueChanged(Me, EventArgs.Empty)
        End Sub
    End Class

    ''' <summary>Slider; Value and EditValue are its position.</summary>
    Public Class TrackBarControl
        Inherits TrackBar

        Private ReadOnly mProperties As New RepositoryItemTrackBar()
        Public Event EditValueChanged As EventHandler

        Public Sub New()
            AddHandler mProperties.PropertiesChanged, Sub(s, e) Orientation = mProperties.Orientation
        End Sub

        <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
        Public ReadOnly Property Properties As RepositoryItemTrackBar
            Get
                Return mProperties
            End Get
        End Property

        <Browsable(False)>
        Public Property EditValue As Object
            Get
                Return Value
            End Get
            Set(v As Object)
                If v Is Nothing OrElse TypeOf v Is DBNull Then Return
                Value = Math.Max(Minimum, Math.Min(Maximum, Convert.ToInt32(v)))
            End Set
        End Property

        Protected Overrides Sub OnValueChanged(e As EventArgs)
            MyBase.OnValueChanged(e)
            RaiseEvent EditValueChanged(Me, EventArgs.Empty)
        End Sub
    End Class

    ''' <summary>Progress bar; EditValue is the position between Properties.Minimum and Maximum.</summary>
    Public Class ProgressBarControl
        Inherits ProgressBar
        Implements ISupportInitialize

        Private ReadOnly mProperties As New RepositoryItemProgressBar()

        Public Sub New()
            AddHandler mProperties.PropertiesChanged, Sub(s, e)
                                                          Dim v = Value
                                                          Minimum = mProperties.Minimum
                                                          Maximum = Math.Max(mProperties.Minimum, mProperties.Maximum)
                                                          Value = Math.Max(Minimum, Math.Min(Maximum, v))
                                                      End Sub
        End Sub

        <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
        Public ReadOnly Property Properties As RepositoryItemProgressBar
            Get
                Return mProperties
            End Get
        End Property

        <Browsable(False)>
        Public Property EditValue As Object
            Get
                Return Value
            End Get
            Set(v As Object)
                Dim i = If(v Is Nothing OrElse TypeOf v Is DBNull, Minimum, Convert.ToInt32(v))
                Value = Math.Max(Minimum, Math.Min(Maximum, i))
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>Range-control client of the about box: created by the designer, never shown.</summary>
    Public Class TimeSpanChartRangeControlClient
        Inherits Component
        Implements ISupportInitialize
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraScheduler.UI

    ''' <summary>Combo of resources: a ComboBoxEdit.</summary>
    Public Class ResourcesComboBoxControl
        Inherits DevExpress.XtraEditors.ComboBoxEdit

        Protected Overrides Function CreateProperties() As DevExpress.XtraEditors.Repository.RepositoryItemComboBox
            Return New DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox(Me)
        End Function

        <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)>
        Public Shadows ReadOnly Property Properties As DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox
            Get
                Return CType(MyBase.Properties, DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox)
            End Get
        End Property
    End Class

End Namespace
