' Form that shows the wait cursor while it is open: loading sets it and marks action, and closing
' restores the default cursor.
Imports System.Windows.Forms
Imports System.ComponentModel

Partial Public Class Ladebalken

    Public action As Boolean = False

    Public Sub New()
        MyBase.New()

        'Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()

        'Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
    End Sub

    Private Sub Ladebalken_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        ' Processes queued window messages so the cursor change is drawn before Load returns.
        System.Windows.Forms.Application.DoEvents()

        action = True
    End Sub

    Private Sub Ladebalken_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        System.Windows.Forms.Cursor.Current = Cursors.Default
        System.Windows.Forms.Application.DoEvents()
    End Sub

End Class
