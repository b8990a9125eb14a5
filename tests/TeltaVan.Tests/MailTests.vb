' The trip export by mail, as the user sends it from the main window: through the user's own mail account (MailKonto,
' with its test mail) or the program's internal mail (CDO to its fixed host smtp.1und1.de, which tests/run.sh maps to
' 127.0.0.1 in the tests' own /etc/hosts); the mails go to a local SMTP server (aiosmtpd, see UserTests).
<Collection("TeltaVan")>
Public Class MailTests

    Private Shared ReadOnly Company As String = Program.Data & "/Muster.rkdb"
    ' Export of all closed trips by mail, and the mail's fields in MailData (sender fields first: option 1 hides them).
    Private Const MailExport As String = "click:BarButton_Rei_export,click:btn_zuruck,set:RG1=2,click:btn_ok,OK," &
        "set:txt_to=buchhaltung@muster.test,set:txt_from=rk@muster.test,set:txt_from_name=Reisekosten,set:txt_subject=Reisen März,set:txt_body=Anbei die Reisen,"

    ' Company Muster with one closed trip of Max Muster.
    Private Shared Function WithClosedTrip() As Program
        Dim tv As Program = Program.Installed()
        tv.Run("TeltaVan.exe", "OK,set:Firma=Muster GmbH,click:btn_ok,click:AppMenu_btnBeenden,set:txt_name=Muster,click:btn_ok", 0)
        Program.Query(Company, "INSERT INTO Reisen (ReiseID, Reisender, Zielort, x_status, x_Buchungsmonat) VALUES (1,'Max Muster','Berlin','abgeschlossen','2026-03-01 00:00:00'); INSERT INTO Mitarbeiter (Name) VALUES ('Max Muster')")
        Return tv
    End Function

    <Fact>
    Public Sub OwnAccountIsSetWithATestMailAndSendsTheExport()
        Using smtp As New MailServer
            Dim tv As Program = WithClosedTrip()
            Dim seen As String = tv.Run("TeltaVan.exe", MailExport & "set:RG1=1,click:btn_mailkonto," &
                "set:smtp=127.0.0.1:" & smtp.Port & ",set:AbsName=Reisekosten,set:AbsEmail=rk@muster.test,click:SimpleButton1,OK,click:SetSmtp," &
                "click:btn_ok,OK,wait,exit", 0)
            Assert.Equal(2, Split(seen, "Die Mail ist erfolgreich versendet worden!").Length - 1)
            Assert.Equal("127.0.0.1:" & smtp.Port, New TeltaVan.crypto().Decrypt(Program.Query(Company, "SELECT Wert FROM Einstellungen WHERE Einstellung='EmailSmtp'")))
            Dim mails As List(Of String) = smtp.Mails()
            Assert.Contains("To: rk@muster.test" & vbLf & "Subject: Testemail von ", mails(0))
            Assert.Contains("sind Ihre Mailkonto- Einstellungen korrekt!", mails(0))
            Assert.Contains("From: ""Reisekosten"" <rk@muster.test>" & vbLf & "To: buchhaltung@muster.test" & vbLf & "Subject: Reisen März" & vbLf & "Anbei die Reisen", mails(1))
            Assert.Contains("Attachment: ExportReisekosten.rkr", mails(1))
            Assert.Equal("Max Muster|Berlin", Program.Query(smtp.Attachment("ExportReisekosten.rkr"), "SELECT Reisender, Zielort FROM Reisen"))
        End Using
    End Sub

    <Fact>
    Public Sub InternalMailSendsTheExportThroughTheProgramsHost()
        Using smtp As New MailServer(25)
            Dim seen As String = WithClosedTrip().Run("TeltaVan.exe", MailExport & "click:btn_ok,OK,wait,exit", 0)
            Assert.Contains("Die Mail ist erfolgreich versendet worden!", seen)
            Dim mail As String = smtp.Mails().Single()
            Assert.Contains("From: ""Reisekosten"" <shop@vendor-shop.example>" & vbLf & "To: buchhaltung@muster.test" & vbLf & "Subject: Reisen März" & vbLf & "Anbei die Reisen", mail)
            Assert.Contains("Attachment: ExportReisekosten.rkr", mail)
        End Using
    End Sub

End Class
