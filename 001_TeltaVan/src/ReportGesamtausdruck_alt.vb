' Builds a report whose gedruckt element, just before it prints, shows the current date and time
' after the words "gedruckt am".
Imports System.Drawing.Printing

Public Class ReportGesamtausdruck_alt
    Public Sub New(ByVal Container As System.ComponentModel.IContainer)
        ' Chains to the parameterless constructor first, then registers with the container.
        Me.New()
        Container.Add(Me)
    End Sub

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub gedruckt_BeforePrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles gedruckt.BeforePrint
        ' Runs at each print, so the stamp shows print time, formatted by the current culture.
        gedruckt.Text = "gedruckt am " & DateTime.Now.ToString
    End Sub
End Class
