' Class EmailKlasse: one mail of the travel-request workflow (request, approval, rejection), sent through SMTPMailer with the company's mail account.
Public Class EmailKlasse

    Private _to As String
    Private _subject As String
    Private _body As String

    Public Sub New(ByVal empfaenger As String, ByVal betreff As String, ByVal text As String)
        _to = empfaenger
        _subject = betreff
        _body = text
    End Sub

    ' Meldet einen Fehlschlag selbst; True nur nach erfolgreichem Versand
    Public Function SendMail() As Boolean
        If _to = "" Then
            DevExpress.XtraEditors.XtraMessageBox.Show("Es ist keine Empfänger-Emailadresse angegeben!", "Email")
            Return False
        End If
        If SMTPMailer.Senden(_to, "", "", "", _subject, _body) Then Return True
        DevExpress.XtraEditors.XtraMessageBox.Show(SMTPMailer._mess, "Email")
        Return False
    End Function

End Class
