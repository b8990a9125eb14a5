Imports TeltaVan.ProgressWait
Imports System.Configuration
Imports ADODB
Imports System.IO
Imports System.IO.Compression
Imports CDO
Imports System.Web
Imports System.Net.Mail

Module CDOMail
    Public _mess As String
     ''' <summary>
     ''' Returns True only after Send completes. _mess holds the German text for the caller to show.
     ''' </summary>
     Public Function SendMail(ByVal _to As String, ByVal _cc As String, ByVal _bcc As String, ByVal _replyto As String, ByVal _replyto_Name As String, ByVal _attach As String, ByVal _subject As String, ByVal _body As String, ByVal _mailalszip As Boolean) As Boolean
        Dim ladeform As New Ladebalken
        Try
            ladeform.PB1.Properties.Maximum = 100
            ladeform.Label1.Text = "Ihre Mail wird zusammengestellt und versendet..."
            ladeform.Show()
            ladeform.TopMost = True
            ' Sending runs on the UI thread, so DoEvents is needed for the progress window to
            ' repaint between steps.
            Application.DoEvents()
            ' When action is False nothing is sent, _mess keeps its previous text and the function
            ' returns False by default.
            If ladeform.action = True Then

                Dim _msg As CDO.Message
                Dim _cnfg As CDO.Configuration
                Dim _flds As ADODB.Fields
                Dim _fld As ADODB.Field


                _msg = New CDO.Message
                ladeform.PB1.Position = 20
                Application.DoEvents()
                _cnfg = _msg.Configuration
                _flds = _cnfg.Fields

                '/* Use SMTP Server for Outgoing Mail */
                _fld = _flds("http://schemas.microsoft.com/cdo/configuration/sendusing")
                _fld.Value = 2 ' cdoSendUsingPort

                '/* The SMTP Server name" */
                _fld = _flds("http://schemas.microsoft.com/cdo/configuration/smtpserver")
                _fld.Value = Setup.SMTPHost

                '/* Use SMTP Authentication for Outgoing Mail, auth required */
                _fld = _flds("http://schemas.microsoft.com/cdo/configuration/smtpauthenticate")
                _fld.Value = 1 ' 'cdoBasic

                '/* Authentication Login for Outgoing Mail, username for server */
                _fld = _flds("http://schemas.microsoft.com/cdo/configuration/sendusername")
                _fld.Value = Setup.SMTPUsername

                '/* Authentication Password for Outgoing Mail, password for server */
                _fld = _flds("http://schemas.microsoft.com/cdo/configuration/sendpassword")
                _fld.Value = Setup.SMTPPasword

                '/* Default SMTP Port 25; 587 = TLS, 465 = SSL */
                _fld = _flds("http://schemas.microsoft.com/cdo/configuration/smtpserverport")
                _fld.Value = Setup.SMTPPort

                '/***** UPDATE THE FIELD COLLECTION *****/
                _flds.Update()

                '/* UPDATE THE CONFIGURATION */
                _msg.Configuration = _cnfg

                ' Put content into body of message
                ladeform.PB1.Position = 40
                Application.DoEvents()
                _msg.TextBody = _body

                ' Insert the subject here
                _msg.Subject = _subject

                'Hier weise ich auch dem ersteller eine Mail zu
                _msg.From = Replace(_replyto_Name, ",", " ")
                _msg.Sender = Setup.SMTPAbsendermail


                ' This is the email you want to send to
                _msg.To = _to
                _msg.CC = _cc
                _msg.BCC = _bcc

                'Hier weise ich den Einsender als Empfänger hinzu

                _msg.ReplyTo = _replyto
                ' Define which file to send; you can change the
                ' filename — so long as it is on your local drive,
                ' the message you send will have an attachment
                ladeform.PB1.Position = 60
                Application.DoEvents()
                If _mailalszip = True Then
                    ' Replace changes every ".kbr" in the path, not only the extension. The zip
                    ' must already exist at that path, because this line only changes the name.
                    _attach = Replace(_attach, ".kbr", ".zip")
                End If

                _msg.AddAttachment(_attach)

                ladeform.PB1.Position = 80
                Application.DoEvents()
                _msg.Send()
                _msg = Nothing
                _cnfg = Nothing

                _flds = Nothing
                _fld = Nothing
                ladeform.PB1.Position = 100
                Application.DoEvents()
                ladeform.Close()

                _mess = "Die Mail ist erfolgreich versendet worden!"
                Return True
            End If
        Catch ex As Exception
            'Unexpected or Critical error

            ladeform.Close()
            ' Any failure lands here, including a missing attachment, a refused login or a send
            ' error, so the message is kept generic.
            _mess = "Es gab einen Fehler beim Versand der Mail!" & vbCrLf & "Bitte versuchen Sie es auch mit ihrem eigenen Mailkonto!"
            Return False

        End Try
    End Function


End Module
