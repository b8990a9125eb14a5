' Im ersten Commit fehlende Berichtsklasse: Reiseantrag für die Mail, das Drucklayout von ReportAntrag
' (dieselben Feldnamen, die ReiseAntrag.5.vb braucht) ohne Unterschriften.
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
