' Part of form CheckUpdate: the silent update check that Form1 starts at load when automatic updates are on.
Partial Public Class CheckUpdate

    ' Prüft im Hintergrund, ohne das Fenster zu zeigen; nur bei einer neuen Version erscheint der Download-Dialog
    Public Sub a()
        StartVersion()
    End Sub

End Class
