' Module PrintPreview: prepares the printing system of a report for its preview window (title, icon, size, no margin prompt).
Public Module PrintPreview

    Public Sub SetPrintPreview(ByVal ps As Object)
        ps.ShowMarginsWarning = False
        Dim f As Object = ps.PreviewFormEx
        f.Text = Setup.ProgName & " - Druckvorschau"
        f.WindowState = FormWindowState.Maximized
        If IO.File.Exists(Setup.ProgIcon) Then f.Icon = New Icon(Setup.ProgIcon)
    End Sub

End Module
