Public Class ReportGesamtausdruckAntragMail

    Public Sub New(ByVal Container As System.ComponentModel.IContainer)
        MyClass.New()

        'Required for Windows.Forms Class Composition Designer support
        Container.Add(Me)

    End Sub
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Private Sub gedruckt_BeforePrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles gedruckt.BeforePrint
        ' Replaces the designer placeholder "Version" at each print, formatting the current time
        ' in the thread's culture.
        gedruckt.Text = "gedruckt am " & DateTime.Now.ToString
    End Sub

End Class
