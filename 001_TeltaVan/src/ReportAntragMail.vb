' Berichtsklasse: Reiseantrag für die Mail, das Drucklayout von ReportAntrag
' (dieselben Feldnamen, die ReiseAntrag.DruckenGenehmigen.vb braucht) ohne Unterschriften.
Public Class ReportAntragMail
    Inherits ReportAntrag

    Public Sub New(Optional ByVal Container As System.ComponentModel.IContainer = Nothing)
        MyBase.New(Container)
        Unterschriften.Visible = False
    End Sub

End Class
