''' <summary>
''' Form whose constructor does nothing beyond calling InitializeComponent.
''' </summary>
Public Class TestForm1

    Public Sub New()
        InitializeComponent()
    End Sub

End Class
