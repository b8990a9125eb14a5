' Report class missing from the first commit: the travel request in its mail layout, the print layout of ReportAntrag
' (the same control names, as ReiseAntrag.5.vb needs) without the signature block.
Public Class ReportAntragMail
    Inherits ReportAntrag

    Public Sub New(ByVal Container As System.ComponentModel.IContainer)
        MyClass.New()
        Container.Add(Me)
    End Sub

    Public Sub New()
        MyBase.New()
        Unterschriften.Visible = False
    End Sub

End Class
