' Stands in for DevExpress WinForms splash screen and wait indicator (XtraSplashScreen.SplashScreen, XtraWaitForm.ProgressPanel).
Imports System.ComponentModel
Imports DevExpress.Utils

Namespace DevExpress.XtraSplashScreen

    ''' <summary>Borderless form centred on the screen; ProcessCommand receives the commands sent to it.</summary>
    Public Class SplashScreen
        Inherits DevExpress.XtraEditors.XtraForm

        Public Sub New()
            FormBorderStyle = FormBorderStyle.None
            StartPosition = FormStartPosition.CenterScreen
            ShowInTaskbar = False
        End Sub

        ''' <summary>Handles a command sent to the splash screen; the base does nothing.</summary>
        Public Overridable Sub ProcessCommand(cmd As [Enum], arg As Object)
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraWaitForm

    ''' <summary>Wait indicator: a marquee bar with an optional caption and description.</summary>
    Public Class ProgressPanel
        Inherits Panel

        Private ReadOnly mCaption As New Label() With {.Dock = DockStyle.Top, .AutoSize = False, .Height = 20, .BackColor = Color.Transparent}
        Private ReadOnly mDescription As New Label() With {.Dock = DockStyle.Top, .AutoSize = False, .Height = 16, .BackColor = Color.Transparent}
        Private ReadOnly mBar As New ProgressBar() With {.Style = ProgressBarStyle.Marquee, .Dock = DockStyle.Bottom, .Height = 10}
        Private mShowCaption As Boolean = True
        Private mShowDescription As Boolean = True

        Public Sub New()
            Appearance = New AppearanceObject()
            AppearanceCaption = New AppearanceObject()
            AppearanceDescription = New AppearanceObject()
            AddHandler Appearance.Changed, Sub(s, e) Appearance.ApplyTo(Me)
            AddHandler AppearanceCaption.Changed, Sub(s, e) AppearanceCaption.ApplyTo(mCaption)
            AddHandler AppearanceDescription.Changed, Sub(s, e) AppearanceDescription.ApplyTo(mDescription)
            Controls.Add(mBar)
            Controls.Add(mDescription)
            Controls.Add(mCaption)
        End Sub

        <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
        Public ReadOnly Property Appearance As AppearanceObject
        <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
        Public ReadOnly Property AppearanceCaption As AppearanceObject
        <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
        Public ReadOnly Property AppearanceDescription As AppearanceObject
        ''' <summary>
        ''' The stub stores this value and never reads it, and it shows no wait image, so the offset
        ''' has no effect. In DevExpress this setting shifts the panel's animated wait image
        ''' sideways.
        ''' </summary>
        Public Property ImageHorzOffset As Integer

        Public Property Caption As String
            Get
                Return mCaption.Text
            End Get
            Set(value As String)
                mCaption.Text = value
            End Set
        End Property

        Public Property Description As String
            Get
                Return mDescription.Text
            End Get
            Set(value As String)
                mDescription.Text = value
            End Set
        End Property

        Public Property ShowCaption As Boolean
            Get
                Return mShowCaption
            End Get
            Set(value As Boolean)
                mShowCaption = value : mCaption.Visible = value
            End Set
        End Property

        Public Property ShowDescription As Boolean
            Get
                Return mShowDescription
            End Get
            Set(value As Boolean)
                mShowDescription = value : mDescription.Visible = value
            End Set
        End Property
    End Class

End Namespace
