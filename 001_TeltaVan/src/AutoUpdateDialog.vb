' Class AutoUpdateDialog: base of the update dialogs (AutoUpdateInfoDialog); asks or informs the user and writes each message to the log4net logger.
Imports log4net

Public Class AutoUpdateDialog

    Private ReadOnly _logger As ILog

    Public Sub New(ByVal logger As ILog)
        _logger = logger
    End Sub

    ' Mit canContinue fragt der Dialog Ja/Nein, sonst nur OK
    Public Overridable Function ShowDialog(ByVal message As String, ByVal caption As String, ByVal canContinue As Boolean) As DialogResult
        If _logger IsNot Nothing Then _logger.Info(caption & ": " & message)
        If canContinue Then
            Return MessageBox.Show(message, caption, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        End If
        Return MessageBox.Show(message, caption, MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Function

    Protected Sub ShowMessageBox(ByVal message As String)
        If _logger IsNot Nothing Then _logger.Info(message)
        MessageBox.Show(message, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

End Class
