' Module SMTPMailer: sends mail through the user's own mail account (settings Email* of the company, see MailKonto) with System.Net.Mail.
Imports System.Net
Imports System.Net.Mail

Public Module SMTPMailer

    ''' <summary>
    ''' Result text of the last Senden call, success or error, shared by all callers; each call
    ''' overwrites it before returning.
    ''' </summary>
    Public _mess As String = ""

    ' Versendet die Exportdatei; bei alsZip wird statt der .kbr-Datei die gleichnamige .zip angehängt
    Public Function SendMailSMTP(ByVal _to As String, ByVal _cc As String, ByVal _bcc As String, ByVal _attach As String, ByVal _subject As String, ByVal _body As String, ByVal alsZip As Boolean) As Boolean
        ' Replace swaps every .kbr in the path, so Reise.kbr becomes Reise.zip; that zip must
        ' already exist, or attaching it fails and False is returned.
        If alsZip Then _attach = Replace(_attach, ".kbr", ".zip")
        Return Senden(_to, _cc, _bcc, _attach, _subject, _body)
    End Function

    ' Testmail an die eigene Absenderadresse
    Public Function SendMailSMTPTest(ByVal _from As String, ByVal _subject As String, ByVal _body As String) As Boolean
        Return Senden(_from, "", "", "", _subject, _body)
    End Function

    ''' <summary>
    ''' Never throws: any exception, such as port text that is not a number or a missing attachment,
    ''' ends in False with the error text in _mess.
    ''' </summary>
    Friend Function Senden(ByVal _to As String, ByVal _cc As String, ByVal _bcc As String, ByVal _attach As String, ByVal _subject As String, ByVal _body As String) As Boolean
        Dim c As New crypto
        Try
            Dim server As String = toStr(getKonfigMandant("EmailSmtp"))
            Dim absender As String = toStr(getKonfigMandant("EmailAbsender"))
            If server = "" Or absender = "" Then
                _mess = "Es müssen alle Mailkonto- Einstellungen korrekt eingetragen sein." & vbNewLine & "Bitte überprüfen Sie ihre Kontoeinstellungen!"
                Return False
            End If
            ' Only the server setting is decrypted here; the sender address is used as read.
            server = c.Decrypt(server)
            Dim port As Integer = 25
            ' A port after the last colon replaces the default 25: host:587 gives server host and
            ' port 587.
            If server.Contains(":") Then
                port = CInt(server.Substring(server.LastIndexOf(":") + 1))
                server = server.Substring(0, server.LastIndexOf(":"))
            End If

            ' Using disposes the message and its attachments, which releases the attached file.
            Using msg As New MailMessage()
                msg.From = New MailAddress(absender, toStr(getKonfigMandant("EmailAbsenderName")))
                ' Semicolon-separated lists become comma-separated, the form the address
                ' collection splits into several recipients.
                msg.To.Add(Replace(_to, ";", ","))
                If _cc <> "" Then msg.CC.Add(Replace(_cc, ";", ","))
                If _bcc <> "" Then msg.Bcc.Add(Replace(_bcc, ";", ","))
                msg.Subject = _subject
                msg.Body = _body
                msg.SubjectEncoding = System.Text.Encoding.UTF8
                msg.BodyEncoding = System.Text.Encoding.UTF8
                If _attach <> "" Then msg.Attachments.Add(New Attachment(_attach))

                Dim client As New SmtpClient(server, port)
                ' Credentials are set only when the stored flag is exactly the text True; user
                ' name and password are both decrypted.
                If getKonfigMandant("EmailAuth") = "True" Then
                    client.Credentials = New NetworkCredential(c.Decrypt(toStr(getKonfigMandant("EmailUsername"))), c.Decrypt(toStr(getKonfigMandant("EmailPasswort"))))
                End If
                client.Send(msg)
            End Using
            _mess = "Die Mail ist erfolgreich versendet worden!"
            Return True
        Catch ex As Exception
            _mess = "Es gab einen Fehler beim Versand der Mail!" & vbCrLf & ex.Message
            Return False
        End Try
    End Function

End Module
