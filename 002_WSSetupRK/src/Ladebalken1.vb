''' <summary>
''' Loading sets the wait cursor and raises action to True; closing restores the default cursor;
''' DoEvents after each change lets pending messages run so the cursor updates at once.
''' </summary>
Public Class Ladebalken1
    Public action As Boolean = False
    Public _marquee As Boolean = False

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub Ladebalken_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        Application.DoEvents()
        action = True
    End Sub

    Private Sub Ladebalken_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        Application.DoEvents()
    End Sub
End Class
