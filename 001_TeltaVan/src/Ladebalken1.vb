' Wait-cursor form like Ladebalken: loading sets the wait cursor and action, closing restores the
' default cursor, and each handler wraps its steps in a catch for ThreadAbortException.
Imports System.Windows.Forms
Imports System.ComponentModel

Partial Public Class Ladebalken1

    Public action As Boolean = False

    Public Sub New()
        MyBase.New()

        'Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()

        'Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
    End Sub

    Private Sub Ladebalken_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
            System.Windows.Forms.Application.DoEvents()

            ' Reached only when the cursor steps above did not throw, so action stays False if
            ' Load was aborted before this line.
            action = True
        Catch ex As System.Threading.ThreadAbortException

        End Try
    End Sub

    Private Sub Ladebalken_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Try
            System.Windows.Forms.Cursor.Current = Cursors.Default
            System.Windows.Forms.Application.DoEvents()
        Catch ex As System.Threading.ThreadAbortException

        End Try
    End Sub

End Class
