''' <summary>
''' DevExpress report that fills its gedruckt label with the current date and time just before that
''' label prints.
''' </summary>
Public Class ReportGesamtausdruckAntrag
    Inherits DevExpress.XtraReports.UI.XtraReport
    Public Sub New(ByVal Container As System.ComponentModel.IContainer)
        MyClass.New()
        Container.Add(Me)

    End Sub
    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub gedruckt_BeforePrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles gedruckt.BeforePrint
        ' Date.Now.ToString takes its format from the current culture.
        gedruckt.Text = "gedruckt am " & Date.Now.ToString
    End Sub
End Class
