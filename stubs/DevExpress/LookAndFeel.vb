' Stand-in for DevExpress.LookAndFeel: style and skin settings are kept and reported, the WinForms look stays as it is.
Imports System.ComponentModel

Namespace DevExpress.LookAndFeel

    Public Enum LookAndFeelStyle
        Flat
        UltraFlat
        Style3D
        Office2003
        Skin
    End Enum

    Public Class UserLookAndFeel
        Public Shared ReadOnly Property [Default] As New UserLookAndFeel
        Public Event StyleChanged As EventHandler
        Private _style As LookAndFeelStyle = LookAndFeelStyle.Skin
        Private _skin As String = "Caramel"
        Private _xp As Boolean
        Public Property UseDefaultLookAndFeel As Boolean = True

        Private Sub Chg()
            RaiseEvent StyleChanged(Me, EventArgs.Empty)
        End Sub
        Public Property Style As LookAndFeelStyle
            Get
                Return _style
            End Get
            Set(value As LookAndFeelStyle)
                _style = value : Chg()
            End Set
        End Property
        Public Property SkinName As String
            Get
                Return _skin
            End Get
            Set(value As String)
                _skin = value : Chg()
            End Set
        End Property
        Public Property UseWindowsXPTheme As Boolean
            Get
                Return _xp
            End Get
            Set(value As Boolean)
                _xp = value : Chg()
            End Set
        End Property
        Public ReadOnly Property ActiveSkinName As String
            Get
                Return If(UseDefaultLookAndFeel AndAlso Me IsNot [Default], [Default].ActiveSkinName, _skin)
            End Get
        End Property
        Public ReadOnly Property ActiveStyle As ActiveLookAndFeelStyle
            Get
                If UseDefaultLookAndFeel AndAlso Me IsNot [Default] Then Return [Default].ActiveStyle
                If _xp Then Return ActiveLookAndFeelStyle.WindowsXP
                Return CType([Enum].Parse(GetType(ActiveLookAndFeelStyle), _style.ToString()), ActiveLookAndFeelStyle)
            End Get
        End Property
        Public Sub SetSkinStyle(skinName As String)
            _skin = skinName
            Style = LookAndFeelStyle.Skin
        End Sub
        Public Sub SetDefaultStyle()
            _xp = False
            Style = LookAndFeelStyle.Skin
        End Sub
        Public Sub Assign(src As UserLookAndFeel)
            _style = src._style : _skin = src._skin : _xp = src._xp
            UseDefaultLookAndFeel = src.UseDefaultLookAndFeel
            Chg()
        End Sub
    End Class

    Public Enum ActiveLookAndFeelStyle
        Flat
        UltraFlat
        Style3D
        Office2003
        WindowsXP
        Skin
    End Enum

    Public Class DefaultLookAndFeel
        Inherits Component
        Public Sub New()
        End Sub
        Public Sub New(container As IContainer)
            If container IsNot Nothing Then container.Add(Me)
        End Sub
        Public ReadOnly Property LookAndFeel As UserLookAndFeel
            Get
                Return UserLookAndFeel.Default
            End Get
        End Property
    End Class

End Namespace
