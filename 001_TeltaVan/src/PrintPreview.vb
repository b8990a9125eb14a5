' Modul PrintPreview: bereitet das Vorschaufenster eines Berichts vor (Titel, Symbol, Größe, keine Randwarnung)
Public Module PrintPreview

    Public Sub SetPrintPreview(ByVal ps As Object)
        ps.ShowMarginsWarning = False
        Dim f As Object = ps.PreviewFormEx
        f.Text = Setup.ProgName & " - Druckvorschau"
        f.WindowState = FormWindowState.Maximized
        If IO.File.Exists(Setup.ProgIcon) Then f.Icon = New Icon(Setup.ProgIcon)
    End Sub

End Module
