' Stands in for the CDO COM library (cdosys.dll): CDO.Message and CDO.Configuration, sending through SMTP with System.Net.Mail.
Imports System.Net.Mail

Namespace Global.CDO
    Public Class Configuration
        Public ReadOnly Property Fields As New ADODB.Fields
    End Class

    Public Class Message
        Private Const Schema As String = "http://schemas.microsoft.com/cdo/configuration/"
        Private ReadOnly _attachments As New List(Of Attachment)
        Public Property Configuration As New Configuration
        Public Property TextBody As String
        Public Property Subject As String
        Public Property From As String
        Public Property Sender As String
        Public Property [To] As String
        Public Property CC As String
        Public Property BCC As String
        Public Property ReplyTo As String

        ' As in CDO, the file is read when it is attached: a missing file fails here.
        Public Sub AddAttachment(ByVal url As String)
            _attachments.Add(New Attachment(url))
        End Sub

        Public Sub Send()
            Dim f = Configuration.Fields
            Using msg As New MailMessage()
                Dim fromAddr As MailAddress
                If From IsNot Nothing AndAlso From.Contains("@") Then
                    fromAddr = New MailAddress(From)
                Else
                    fromAddr = New MailAddress(Sender, From)
                End If
                msg.From = fromAddr
                If Not String.IsNullOrEmpty(Sender) Then msg.Sender = New MailAddress(Sender)
                AddList(msg.To, [To])
                AddList(msg.CC, CC)
                AddList(msg.Bcc, BCC)
                AddList(msg.ReplyToList, ReplyTo)
                msg.Subject = If(Subject, "")
                msg.Body = If(TextBody, "")
                For Each a In _attachments
                    msg.Attachments.Add(a)
                Next
                ' Only the server, port, SSL and login fields are read: mail always goes to the
                ' SMTP server and any nonzero smtpauthenticate sends sendusername and
                ' sendpassword, while CDO uses a pickup directory when sendusing is 1 and the
                ' Windows login when smtpauthenticate is 2.
                Using client As New SmtpClient(CStr(f.GetValue(Schema & "smtpserver", "localhost")), CInt(f.GetValue(Schema & "smtpserverport", 25)))
                    client.EnableSsl = CBool(f.GetValue(Schema & "smtpusessl", False))
                    If CInt(f.GetValue(Schema & "smtpauthenticate", 0)) <> 0 Then
                        client.Credentials = New System.Net.NetworkCredential(CStr(f.GetValue(Schema & "sendusername", "")), CStr(f.GetValue(Schema & "sendpassword", "")))
                    End If
                    client.Send(msg)
                End Using
            End Using
            _attachments.Clear()
        End Sub

        Private Shared Sub AddList(ByVal list As MailAddressCollection, ByVal addresses As String)
            If String.IsNullOrEmpty(addresses) Then Return
            For Each a In addresses.Split(New Char() {","c, ";"c}, StringSplitOptions.RemoveEmptyEntries)
                If a.Trim() <> "" Then list.Add(a.Trim())
            Next
        End Sub
    End Class
End Namespace
