' Stand-in for DevExpress.Utils (appearances, formats, tooltips, image collections), built on WinForms and System.Drawing.
Imports System.ComponentModel

Namespace DevExpress.Utils

    Public Enum DefaultBoolean
        [True] = 0
        [False] = 1
        [Default] = 2
    End Enum

    Public Enum FormatType
        None
        Numeric
        DateTime
    End Enum

    Public Enum HorzAlignment
        [Default]
        Near
        Center
        Far
    End Enum

    Public Enum VertAlignment
        [Default]
        Top
        Center
        Bottom
    End Enum

    Public Enum WordWrap
        [Default]
        Wrap
        NoWrap
    End Enum


    Public Class FormatInfo
        Public Event Changed As EventHandler
        Private _type As FormatType = FormatType.None
        Private _fmt As String = ""
        Public Property Format As IFormatProvider

        Public Property FormatType As FormatType
            Get
                Return _type
            End Get
            Set(value As FormatType)
                _type = value
                RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property

        Public Property FormatString As String
            Get
                Return _fmt
            End Get
            Set(value As String)
                _fmt = If(value, "")
                RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property

        Public ReadOnly Property IsEmpty As Boolean
            Get
                Return _type = FormatType.None AndAlso _fmt = ""
            End Get
        End Property


        ' Formats a value the way DevExpress does: "{0:...}" patterns or a plain .NET format string.
        Public Function GetDisplayText(val As Object) As String
            If val Is Nothing OrElse IsDBNull(val) Then Return ""
            If _fmt = "" OrElse _type = FormatType.None Then Return Convert.ToString(val)
            Dim f As String = If(_fmt.Contains("{0"), _fmt, "{0:" & _fmt & "}")
            Dim v As Object = val
            Try
                If _type = FormatType.Numeric AndAlso TypeOf v Is String Then
                    Dim d As Decimal
                    If Decimal.TryParse(CStr(v), d) Then v = d
                ElseIf _type = FormatType.DateTime AndAlso TypeOf v Is String Then
                    Dim d As Date
                    If Date.TryParse(CStr(v), d) Then v = d
                End If
                Return String.Format(If(Format, CType(Globalization.CultureInfo.CurrentCulture, IFormatProvider)), f, v)
            Catch ex As FormatException
                Return Convert.ToString(val)
            End Try
        End Function
    End Class

    Public Class AppearanceOptions
        Friend Owner As AppearanceObject
        Private _b, _f, _fo, _t, _i As Boolean
        Private Sub Chg()
            If Owner IsNot Nothing Then Owner.OnChanged()
        End Sub
        Public Property UseBackColor As Boolean
            Get
                Return _b
            End Get
            Set(value As Boolean)
                _b = value : Chg()
            End Set
        End Property
        Public Property UseForeColor As Boolean
            Get
                Return _f
            End Get
            Set(value As Boolean)
                _f = value : Chg()
            End Set
        End Property
        Public Property UseFont As Boolean
            Get
                Return _fo
            End Get
            Set(value As Boolean)
                _fo = value : Chg()
            End Set
        End Property
        Public Property UseTextOptions As Boolean
            Get
                Return _t
            End Get
            Set(value As Boolean)
                _t = value : Chg()
            End Set
        End Property
        Public Property UseImage As Boolean
            Get
                Return _i
            End Get
            Set(value As Boolean)
                _i = value : Chg()
            End Set
        End Property
    End Class

    Public Class TextOptions
        Friend Owner As AppearanceObject
        Private _h As HorzAlignment
        Private _v As VertAlignment
        Private _w As WordWrap
        Public Property HAlignment As HorzAlignment
            Get
                Return _h
            End Get
            Set(value As HorzAlignment)
                _h = value
                If Owner IsNot Nothing Then Owner.Options.UseTextOptions = True
            End Set
        End Property
        Public Property VAlignment As VertAlignment
            Get
                Return _v
            End Get
            Set(value As VertAlignment)
                _v = value
                If Owner IsNot Nothing Then Owner.Options.UseTextOptions = True
            End Set
        End Property
        Public Property WordWrap As WordWrap
            Get
                Return _w
            End Get
            Set(value As WordWrap)
                _w = value
                If Owner IsNot Nothing Then Owner.Options.UseTextOptions = True
            End Set
        End Property
        ' The WinForms alignment for this setting; fallback when Default.
        Public Function GetContentAlignment(fallback As HorizontalAlignment) As HorizontalAlignment
            Select Case _h
                Case HorzAlignment.Near : Return HorizontalAlignment.Left
                Case HorzAlignment.Center : Return HorizontalAlignment.Center
                Case HorzAlignment.Far : Return HorizontalAlignment.Right
            End Select
            Return fallback
        End Function
    End Class

    ' Colours, font, image and text layout of a control part; setting a value switches its Use option on, as in DevExpress.
    Public Class AppearanceObject
        Public Event Changed As EventHandler
        Private _back, _back2, _fore As Color
        Private _font As Font
        Private _image As Image
        Public ReadOnly Property Options As New AppearanceOptions
        Public ReadOnly Property TextOptions As New TextOptions

        Public Sub New()
            Options.Owner = Me
            TextOptions.Owner = Me
        End Sub

        Friend Sub OnChanged()
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub

        Public Property BackColor As Color
            Get
                Return _back
            End Get
            Set(value As Color)
                _back = value
                Options.UseBackColor = Not value.IsEmpty
            End Set
        End Property
        Public Property BackColor2 As Color
            Get
                Return _back2
            End Get
            Set(value As Color)
                _back2 = value : OnChanged()
            End Set
        End Property
        Public Property ForeColor As Color
            Get
                Return _fore
            End Get
            Set(value As Color)
                _fore = value
                Options.UseForeColor = Not value.IsEmpty
            End Set
        End Property
        ' Unset, the font is the default one (as in DevExpress), so New Font(appearance.Font, style) works.
        Public Property Font As Font
            Get
                Return If(_font, Control.DefaultFont)
            End Get
            Set(value As Font)
                _font = value
                Options.UseFont = value IsNot Nothing
            End Set
        End Property
        Public Property Image As Image
            Get
                Return _image
            End Get
            Set(value As Image)
                _image = value
                Options.UseImage = value IsNot Nothing
            End Set
        End Property

        ' Puts the used colours and font on a WinForms control.
        Public Sub ApplyTo(c As Control)
            If c Is Nothing Then Return
            If Options.UseBackColor AndAlso Not _back.IsEmpty Then
                Try
                    c.BackColor = _back
                Catch ex As ArgumentException
                    c.BackColor = Color.FromArgb(255, _back)
                End Try
            End If
            If Options.UseForeColor AndAlso Not _fore.IsEmpty Then c.ForeColor = _fore
            If Options.UseFont AndAlso _font IsNot Nothing Then c.Font = _font
        End Sub

    End Class

    Public Class SerializableAppearanceObject
        Inherits AppearanceObject
    End Class

    Public Class KeyShortcut
        ''' <summary>
        ''' The key is ignored and nothing is kept, unlike DevExpress, where a KeyShortcut keeps its
        ''' key in its Key property.
        ''' </summary>
        Public Sub New(key As Keys)
        End Sub
    End Class

    ' ---- Super tooltips: shown as the plain text of their items in a WinForms ToolTip ----
    Public MustInherit Class BaseToolTipItem
        Public Property Text As String = ""
        Public Property Image As Image
        Public Property LeftIndent As Integer
        Public ReadOnly Property Appearance As New AppearanceObject
    End Class

    Public Class ToolTipItem
        Inherits BaseToolTipItem
    End Class

    Public Class ToolTipTitleItem
        Inherits ToolTipItem
    End Class

    Public Class ToolTipSeparatorItem
        Inherits BaseToolTipItem
    End Class

    Public Class ToolTipItemCollection
        Inherits Collections.ObjectModel.Collection(Of BaseToolTipItem)
    End Class

    Public Class SuperToolTip
        Public ReadOnly Property Items As New ToolTipItemCollection
        ' The tooltip's text: title lines and text items, separators as empty lines.
        Public Overrides Function ToString() As String
            Dim sb As New Text.StringBuilder
            For Each it As BaseToolTipItem In Items
                If sb.Length > 0 Then sb.AppendLine()
                If TypeOf it Is ToolTipSeparatorItem Then Continue For
                sb.Append(it.Text)
            Next
            Return sb.ToString()
        End Function
    End Class

    Public Class ToolTipController
        Inherits Component
        Private Shared _default As ToolTipController
        Friend ReadOnly Tip As New ToolTip
        Public Shared ReadOnly Property DefaultController As ToolTipController
            Get
                If _default Is Nothing Then _default = New ToolTipController
                Return _default
            End Get
        End Property
        Public Property AutoPopDelay As Integer
            Get
                Return Tip.AutoPopDelay
            End Get
            Set(value As Integer)
                Tip.AutoPopDelay = value
            End Set
        End Property
        Public Sub SetToolTip(c As Control, text As String)
            Tip.SetToolTip(c, text)
        End Sub
        Public Sub SetSuperTip(c As Control, tip As SuperToolTip)
            Me.Tip.SetToolTip(c, If(tip Is Nothing, Nothing, tip.ToString()))
        End Sub
    End Class

    Public Class DefaultToolTipController
        Inherits Component
        Public Sub New(container As IContainer)
            If container IsNot Nothing Then container.Add(Me)
        End Sub
        Public ReadOnly Property DefaultController As ToolTipController
            Get
                Return ToolTipController.DefaultController
            End Get
        End Property
        ''' <summary>
        ''' Empty here, so the call has no effect and tooltips stay plain text, unlike DevExpress,
        ''' where this sets whether a control's tooltips render HTML formatting.
        ''' </summary>
        Public Sub SetAllowHtmlText(c As Object, value As DefaultBoolean)
        End Sub
    End Class

    ' ---- Image collections: a list of images; the designer's ImageStream comes from an empty .resx (Nothing) ----
    <Serializable>
    Public Class ImageCollectionStreamer
        Public ReadOnly Property Images As New List(Of Image)
    End Class

    Public Class ImageCollection
        Inherits Component
        Implements ISupportInitialize
        Public ReadOnly Property Images As New List(Of Image)
        Public Sub New(container As IContainer)
            If container IsNot Nothing Then container.Add(Me)
        End Sub
        Public Property ImageStream As ImageCollectionStreamer
            Get
                Dim s As New ImageCollectionStreamer
                s.Images.AddRange(Images)
                Return s
            End Get
            Set(value As ImageCollectionStreamer)
                Images.Clear()
                If value IsNot Nothing Then Images.AddRange(value.Images)
            End Set
        End Property
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
