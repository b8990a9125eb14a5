Imports DevExpress.XtraEditors
Imports TeltaVan.SetupReader
Partial Public Class Impressum
    Inherits DevExpress.XtraEditors.XtraForm

    Public Sub New()
        MyBase.New()

        'Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()

        'Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu
        rtPad.LoadFile(Setup.Impressum)
    End Sub

    Private Sub SimpleButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton1.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' KeyPreview lets this see keys typed in the read-only text box. KeyData includes modifiers,
    ''' so only plain Escape closes.
    ''' </summary>
    Private Sub Impressum_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown

        If e.KeyData = Keys.Escape Then
            Me.Close()
        End If

    End Sub
End Class
