' Shows update information without offering an update: ShowDialog displays the message, or a fixed
' German text when none is given.
Imports log4net
Imports System.Windows.Forms

Public Class AutoUpdateInfoDialog
    Inherits AutoUpdateDialog


    Public Sub New(ByVal log4netLogger As ILog)
        MyBase.New(log4netLogger)

    End Sub

    Public Overrides Function ShowDialog(ByVal message As String, ByVal caption As String, ByVal canContinue As Boolean) As DialogResult


        If message Is Nothing Then
            message = "Es ist keine neue Version vorhanden."
        End If

        ShowMessageBox(message)
        ' The result is No whatever canContinue is.
        Return DialogResult.No

    End Function

End Class
