' Stands in for DevExpress WinForms: shared utility types (appearance, alignment, booleans, SVG images, repository items).
Imports System.ComponentModel
Imports System.Drawing
Imports System.Globalization

Namespace DevExpress.Utils

    Public Enum DefaultBoolean
        [True] = 0
        [False] = 1
        [Default] = 2
    End Enum

    Public Enum HorzAlignment
        [Default] = 0
        Near = 1
        Center = 2
        Far = 3
    End Enum

    Public Enum GroupStyle
        [Default] = 0
        Title = 1
        Light = 2
        Card = 3
        Inherited = 4
    End Enum

    ''' <summary>Which appearance settings are in force.</summary>
    Public Class AppearanceOptions
        Private ReadOnly mOwner As AppearanceObject
        Private mUseFont, mUseBackColor, mUseForeColor, mUseTextOptions As Boolean
        Friend Sub New(owner As AppearanceObject)
            mOwner = owner
        End Sub
        Public Property UseFont As Boolean
            Get
                Return mUseFont
            End Get
            Set(value As Boolean)
                mUseFont = value : mOwner.OnChanged()
            End Set
        End Property
        Public Property UseBackColor As Boolean
            Get
                Return mUseBackColor
            End Get
            Set(value As Boolean)
                mUseBackColor = value : mOwner.OnChanged()
            End Set
        End Property
        Public Property UseForeColor As Boolean
            Get
                Return mUseForeColor
            End Get
            Set(value As Boolean)
                mUseForeColor = value : mOwner.OnChanged()
            End Set
        End Property
        Public Property UseTextOptions As Boolean
            Get
                Return mUseTextOptions
            End Get
            Set(value As Boolean)
                mUseTextOptions = value : mOwner.OnChanged()
            End Set
        End Property
    End Class

    Public Class TextOptions
        Private ReadOnly mOwner As AppearanceObject
        Private mHAlignment As HorzAlignment
        Friend Sub New(owner As AppearanceObject)
            mOwner = owner
        End Sub
        Public Property HAlignment As HorzAlignment
            Get
                Return mHAlignment
            End Get
            Set(value As HorzAlignment)
                mHAlignment = value : mOwner.OnChanged()
            End Set
        End Property
    End Class

    ''' <summary>Font, colours and text alignment of a control part; Changed lets the owner apply them.</summary>
    Public Class AppearanceObject
        Private mFont As Font
        Private mBackColor As Color = Color.Empty
        Private mForeColor As Color = Color.Empty
        Public Event Changed As EventHandler

        Public Sub New()
            Options = New AppearanceOptions(Me)
            TextOptions = New TextOptions(Me)
        End Sub

        Public ReadOnly Property Options As AppearanceOptions
        Public ReadOnly Property TextOptions As TextOptions

        Public Property Font As Font
            Get
                Return mFont
            End Get
            Set(value As Font)
                mFont = value : OnChanged()
            End Set
        End Property
        Public Property BackColor As Color
            Get
                Return mBackColor
            End Get
            Set(value As Color)
                mBackColor = value : OnChanged()
            End Set
        End Property
        Public Property ForeColor As Color
            Get
                Return mForeColor
            End Get
            Set(value As Color)
                mForeColor = value : OnChanged()
            End Set
        End Property

        Friend Sub OnChanged()
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub

        ''' <summary>Applies the settings in force to a WinForms control.</summary>
        Public Sub ApplyTo(c As System.Windows.Forms.Control)
            ' ApplyTo never checks the Options Use flags. It applies any font that is set and any
            ' colour that is not empty. In DevExpress an appearance value takes effect only while
            ' its Use flag is on, and setting the value turns that flag on.
            If c Is Nothing Then Return
            If mFont IsNot Nothing Then c.Font = mFont
            If Not mBackColor.IsEmpty Then c.BackColor = mBackColor
            If Not mForeColor.IsEmpty Then c.ForeColor = mForeColor
        End Sub

        ''' <summary>Content alignment matching TextOptions.HAlignment (grid cells).</summary>
        Public Function ContentAlignment() As System.Drawing.ContentAlignment
            Select Case TextOptions.HAlignment
                Case HorzAlignment.Center : Return System.Drawing.ContentAlignment.MiddleCenter
                Case HorzAlignment.Far : Return System.Drawing.ContentAlignment.MiddleRight
                Case Else : Return System.Drawing.ContentAlignment.MiddleLeft
            End Select
        End Function

        ''' <summary>WinForms alignment matching TextOptions.HAlignment.</summary>
        Public Function HorizontalAlignment() As System.Windows.Forms.HorizontalAlignment
            Select Case TextOptions.HAlignment
                Case HorzAlignment.Center : Return System.Windows.Forms.HorizontalAlignment.Center
                Case HorzAlignment.Far : Return System.Windows.Forms.HorizontalAlignment.Right
                Case Else : Return System.Windows.Forms.HorizontalAlignment.Left
            End Select
        End Function
    End Class

End Namespace

Namespace DevExpress.Utils.Svg

    ''' <summary>An SVG document kept as bytes; rendered as a small bitmap where an Image is needed.</summary>
    <TypeConverter(GetType(SvgImageConverter))>
    <Serializable>
    Public Class SvgImage
        Private ReadOnly mData As Byte()

        Public Sub New(data As Byte())
            mData = If(data, New Byte() {})
        End Sub

        ''' <summary>Size declared in the SVG root (width/height or viewBox), 16x16 when absent.</summary>
        Public Function DeclaredSize() As Size
            Dim w As Double = 16, h As Double = 16
            Try
                Dim doc As New System.Xml.XmlDocument()
                doc.XmlResolver = Nothing
                Using ms As New IO.MemoryStream(mData)
                    doc.Load(ms)
                End Using
                Dim root = doc.DocumentElement
                Dim vb = root.GetAttribute("viewBox").Split(New Char() {" "c, ","c}, StringSplitOptions.RemoveEmptyEntries)
                If vb.Length = 4 Then
                    w = Double.Parse(vb(2), CultureInfo.InvariantCulture) : h = Double.Parse(vb(3), CultureInfo.InvariantCulture)
                End If
                Dim v As Double
                If Double.TryParse(root.GetAttribute("width").Replace("px", ""), NumberStyles.Float, CultureInfo.InvariantCulture, v) Then w = v
                If Double.TryParse(root.GetAttribute("height").Replace("px", ""), NumberStyles.Float, CultureInfo.InvariantCulture, v) Then h = v
            Catch
            End Try
            Return New Size(CInt(Math.Max(1, Math.Min(64, w))), CInt(Math.Max(1, Math.Min(64, h))))
        End Function

        ''' <summary>A simple bitmap standing for the picture: a framed square of the declared size.</summary>
        Public Function Render(Optional maxSide As Integer = 16) As Image
            Dim s = DeclaredSize()
            Dim side = Math.Min(maxSide, Math.Max(s.Width, s.Height))
            Dim bmp As New Bitmap(side, side)
            Using g = Graphics.FromImage(bmp)
                g.Clear(Color.Transparent)
                Using p As New Pen(Color.SteelBlue)
                    g.DrawRectangle(p, 1, 1, side - 3, side - 3)
                End Using
                Using b As New SolidBrush(Color.LightSteelBlue)
                    g.FillRectangle(b, 3, 3, side - 6, side - 6)
                End Using
            End Using
            Return bmp
        End Function
    End Class

    ''' <summary>Lets resources hold an SvgImage as the bytes of its SVG document.</summary>
    Public Class SvgImageConverter
        Inherits TypeConverter

        Public Overrides Function CanConvertFrom(context As ITypeDescriptorContext, sourceType As Type) As Boolean
            Return sourceType Is GetType(Byte()) OrElse MyBase.CanConvertFrom(context, sourceType)
        End Function

        Public Overrides Function ConvertFrom(context As ITypeDescriptorContext, culture As CultureInfo, value As Object) As Object
            Dim b = TryCast(value, Byte())
            If b IsNot Nothing Then Return New SvgImage(b)
            Return MyBase.ConvertFrom(context, culture, value)
        End Function
    End Class

End Namespace

Namespace DevExpress.XtraEditors

    Public Enum FindMode
        [Default] = 0
        Always = 1
        FindClick = 2
    End Enum

End Namespace

Namespace DevExpress.XtraEditors.Repository

    ''' <summary>Settings of an in-place editor, shared by the editors and by grid/ribbon cells.</summary>
    Partial Public Class RepositoryItem
        Inherits System.ComponentModel.Component

        Public Event PropertiesChanged As EventHandler

        Public Sub New()
            Appearance = New DevExpress.Utils.AppearanceObject()
            AddHandler Appearance.Changed, Sub(s, e) OnPropertiesChanged()
        End Sub

        Public ReadOnly Property Appearance As DevExpress.Utils.AppearanceObject

        Public Property Name As String

        Protected Friend Sub OnPropertiesChanged()
            RaiseEvent PropertiesChanged(Me, EventArgs.Empty)
        End Sub
    End Class

    Public Class RepositoryItemProgressBar
        Inherits RepositoryItem
        Private mMinimum As Integer = 0
        Private mMaximum As Integer = 100

        Public Property Minimum As Integer
            Get
                Return mMinimum
            End Get
            Set(value As Integer)
                mMinimum = value : OnPropertiesChanged()
            End Set
        End Property
        Public Property Maximum As Integer
            Get
                Return mMaximum
            End Get
            Set(value As Integer)
                mMaximum = value : OnPropertiesChanged()
            End Set
        End Property
    End Class

End Namespace

Namespace DevExpress.Utils.Menu

    ''' <summary>Supplier of the context menus of editors (the ribbon of the form).</summary>
    Public Interface IDXMenuManager
    End Interface

End Namespace
