' Users, rights and login, and travel requests with their mails (to a local SMTP server), as the user reaches them.
<Collection("TeltaVan")>
Public Class UserTests

    Private Shared ReadOnly Company As String = Program.Data & "/Muster.rkdb"
    ' Administrator gets the mail address and traveller the form requires of every user; a new user Meier
    ' (password geheim, right ReiNeu) is saved; user system and request procedure are switched on.
    Private Const MakeMeier As String = "click:BarButton_Einstell_admin,set:_Email=chef@example.test,set:_x_reisender=Chef," &
        "click:BarButton_Neu,set:_Name=Meier,set:_Email=meier@example.test,set:_x_reisender=Meier," &
        "click:btn_pwd,set:txt_pwd=geheim,set:txt_confirm_pwd=geheim,click:btn_ok,set:_Zugriff_RK=ReiNeu," &
        "set:CheckBerechtigungssystem=True,set:CheckRKAntrag=True,click:BarButton_Speichern,"
    Private Const CloseUsers As String = "click:BarButton_Schließen,OK,"
    Private Const FirstStart As String = "OK,set:Firma=Muster GmbH,click:btn_ok,"
    Private Const SaveMuster As String = "click:AppMenu_btnBeenden,set:txt_name=Muster,click:btn_ok"
    Private Const AsMeier As String = "set:BenutzerLookUp=2,set:PWD=geheim,click:Log_In,"
    Private Const AsAdmin As String = "set:BenutzerLookUp=1,set:PWD=,click:Log_In,"
    Private Const NewRequest As String = "click:BarButton_rei_neu,set:BeginnDatum=10.03.2026,set:EndeDatum=12.03.2026,set:Startort=Berlin,set:Zielort=Hamburg,set:Zweck=Messe,click:bbiSave,"

    ' Company Muster with the users Administrator and Meier, traveller Meier, and the mail account of the company
    ' pointing at the local SMTP server (as MailKonto stores it).
    Private Shared Function WithRequests(ByVal smtp As MailServer) As Program
        Dim tv As Program = Program.Installed()
        tv.Run("TeltaVan.exe", FirstStart & MakeMeier & CloseUsers & SaveMuster, 0)
        Dim c As New TeltaVan.crypto
        Program.Query(Company, "INSERT INTO Mitarbeiter (Name, MitarbeiterArt, aktiv) VALUES ('Meier', 'Arbeitnehmer', 1);" &
            "INSERT INTO Einstellungen (Einstellung, Wert) VALUES ('EmailSmtp', '" & c.Encrypt("127.0.0.1:" & smtp.Port) & "'), ('EmailAbsender', 'rk@muster.test'), ('EmailAbsenderName', 'Reisekosten'), ('EmailAuth', 'False')")
        Return tv
    End Function

    Private Shared Function Request(ByVal column As String) As String
        Return Program.Query(Company, "SELECT " & column & " FROM ReiseAntrag")
    End Function

    <Fact>
    Public Sub UsersRightsAndPasswordsAreKeptAndTheStartAsksForALogin()
        Dim tv As Program = Program.Installed()
        Dim rc As Integer
        ' without the user system there is no login to switch to; a second user Schulz is made and deleted again
        Dim seen As String = tv.Run("TeltaVan.exe", FirstStart & "click:BarButton_Hilfe_Login,OK," & MakeMeier &
            "click:BarButton_Neu,set:_Name=Schulz,set:_Email=schulz@example.test,set:_x_reisender=Schulz,set:_Zugriff_RK=ReiNeu,click:BarButton_Speichern," &
            "click:BarButton_Löschen,Yes," & CloseUsers & SaveMuster, rc)
        Assert.Contains("Die Benutzersteuerung ist nicht aktiv!", seen)
        Assert.Contains("Möchten Sie den Benutzer wirklich löschen?", seen)
        Assert.Equal("Administrator|Vollzugriff|1" & vbLf & "Meier|ReiNeu|0", Program.Query(Company, "SELECT Name, Zugriff_RK, IstAdmin_RK FROM Passtabelle ORDER BY a_ID"))
        Assert.Equal("geheim", Program.Query(Company, "SELECT Passwort FROM Passtabelle WHERE Name='Meier'"))
        Assert.Equal("1", Program.Query(Company, "SELECT Wert FROM Einstellungen WHERE Einstellung='Benutzersystem'"))
        ' the next start asks for a login: a wrong password is refused; Meier, no admin, is asked again for the user
        ' administration, switches to the Administrator there, who may not delete himself
        seen = tv.Run("TeltaVan.exe", "set:BenutzerLookUp=2,set:PWD=falsch,click:Log_In,OK,set:PWD=geheim,click:Log_In," &
            "click:BarButton_Einstell_admin," & AsAdmin & "click:BarButton_Löschen,OK,exit", rc)
        Assert.Equal(1, Split(seen, "Das eingegebene Passwort ist falsch!").Length - 1)
        Assert.Contains("Der 'Administrator' kann nicht gelöscht werden!", seen)
    End Sub

    ' The rights rule (DBDaten.CheckZugriff) on the rights list of the template: a right counts when the program's
    ' variant offers it and the user is admin, has full access, or has its code in the list.
    <Fact>
    Public Sub ARightCountsWhenTheVariantOffersItAndTheUserHoldsIt()
        DatabaseTests.Company()
        TeltaVan.DBDaten.DSZugriff = TeltaVan.DBDaten.CreateDSZugriff()
        TeltaVan.Variablen.gl_programmVariante = 1
        TeltaVan.UserLog.IstAdmin = False
        TeltaVan.UserLog.Zugriff = "ReiNeu, Mitarbeiter"
        Assert.True(TeltaVan.DBDaten.CheckZugriff("ReiNeu") And TeltaVan.DBDaten.CheckZugriff("Mitarbeiter"))
        Assert.False(TeltaVan.DBDaten.CheckZugriff("ReiLöschen"))
        ' a code held only as part of another (UpdatesAuto) is not held
        TeltaVan.UserLog.Zugriff = "UpdatesAuto"
        Assert.False(TeltaVan.DBDaten.CheckZugriff("Updates"))
        TeltaVan.UserLog.Zugriff = "Vollzugriff"
        Assert.True(TeltaVan.DBDaten.CheckZugriff("ReiLöschen"))
        TeltaVan.UserLog.Zugriff = ""
        TeltaVan.UserLog.IstAdmin = True
        Assert.True(TeltaVan.DBDaten.CheckZugriff("ReiGenehmigen"))
        Assert.False(TeltaVan.DBDaten.CheckZugriff("Gibtsnicht"))
        ' the accounting variants add the accounting rights to the code's own row only
        TeltaVan.Variablen.gl_programmVariante = 2
        Assert.False(TeltaVan.DBDaten.CheckZugriff("Gibtsnicht"))
        ' the standard variant offers no approval of requests, not even to the admin
        TeltaVan.Variablen.gl_programmVariante = 0
        Assert.False(TeltaVan.DBDaten.CheckZugriff("ReiGenehmigen"))
        TeltaVan.UserLog.IstAdmin = False
    End Sub

    <Fact>
    Public Sub RequestIsSubmittedMailedToTheApproverApprovedAndMadeIntoATrip()
        Using smtp As New MailServer
            Dim tv As Program = WithRequests(smtp)
            Dim seen As String = tv.Run("TeltaVan.exe", AsMeier & NewRequest & "click:BarLarge_abschließen,OK,click:BarLarge_AntragMail,click:btn_ok,exit", 0)
            Assert.Contains("versenden Sie den Antrag per Mail an den Vorgesetzten", seen)
            Assert.Equal("beantragt/Mail|Meier", Request("Status, NameBeantragt"))
            Dim mail As String = smtp.Mails().Single()
            Assert.Contains("To: chef@example.test", mail)
            Assert.Contains("Subject: Reisekostenantrag für Meier - von Berlin nach Hamburg", mail)
            Assert.Contains("Meier beantragt für die Zeit vom 10.03.2026 bis 12.03.2026 eine Reise von" & vbCrLf & "Berlin nach Hamburg wegen Messe.", mail)
            ' the approver approves (mail to the requester) and makes the trip from the request
            tv.Run("TeltaVan.exe", AsAdmin & "click:Cont_antrag_öffnen,set:Kommentar=Gute Reise,click:BarLarge_genehmigen,exit", 0)
            Assert.Equal("genehmigt|Administrator", Request("Status, NameGenehmigt"))
            mail = smtp.Mails().Last()
            Assert.Contains("To: meier@example.test", mail)
            Assert.Contains("Der Reisekostenantrag wurde GENEHMIGT." & vbCrLf & vbCrLf & "Hinweise: Gute Reise", mail)
            tv.Run("TeltaVan.exe", AsAdmin & "click:Cont_antrag_öffnen,click:BarLarge_reiseerstellen,click:BarLarge_save,wait:3000,exit", 0)
            Assert.Equal("erstellt", Request("Status"))
            Assert.Equal("Meier|Berlin|2026-03-10 00:00:00|2026-03-12 00:00:00|Messe", Program.Query(Company, "SELECT Reisender, Startort, BeginnDatum, EndeDatum, Zweck FROM Reisen"))
        End Using
    End Sub

    <Fact>
    Public Sub RequestIsResetRejectedWithMailAndDeleted()
        Using smtp As New MailServer
            Dim tv As Program = WithRequests(smtp)
            ' submitted, reset to draft by its requester and submitted again
            tv.Run("TeltaVan.exe", AsMeier & NewRequest & "click:BarLarge_abschließen,OK,click:BarLarge_zurück,wait:500,exit", 0)
            Assert.Equal("angelegt|", Request("Status, NameBeantragt"))
            tv.Run("TeltaVan.exe", AsMeier & "click:Cont_antrag_öffnen,click:BarLarge_abschließen,OK,click:BarLarge_AntragMail,click:btn_ok,exit", 0)
            tv.Run("TeltaVan.exe", AsAdmin & "click:Cont_antrag_öffnen,set:Kommentar=Zu teuer,click:BarLarge_ablehnen,exit", 0)
            Assert.Equal("abgelehnt|Administrator", Request("Status, NameGenehmigt"))
            Dim mail As String = smtp.Mails().Last()
            Assert.Contains("To: meier@example.test", mail)
            Assert.Contains("Der Reisekostenantrag wurde ABGELEHNT." & vbCrLf & vbCrLf & "Hinweise: Zu teuer", mail)
            tv.Run("TeltaVan.exe", AsAdmin & "click:Cont_antrag_öffnen,click:bbiDelete,OK,wait:500,exit", 0)
            Assert.Equal("", Request("Status"))
        End Using
    End Sub

End Class

' An SMTP server on 127.0.0.1 (Debian's python3-aiosmtpd) that keeps each mail it receives in a maildir.
Public Class MailServer
    Implements IDisposable

    Public ReadOnly Port As Integer
    Private ReadOnly box As String = Path.Combine(Path.GetTempPath(), "mail-" & Guid.NewGuid().ToString("N"))
    Private ReadOnly server As Process

    Public Sub New(Optional ByVal port As Integer = 2525)
        Me.Port = port
        server = Process.Start(New ProcessStartInfo("/usr/bin/python3", "-m aiosmtpd -n -l 127.0.0.1:" & Port & " -c aiosmtpd.handlers.Mailbox " & box) With {.UseShellExecute = False})
        For i As Integer = 1 To 50
            Try
                Using c As New System.Net.Sockets.TcpClient("127.0.0.1", Port)
                    Exit For
                End Using
            Catch
                Threading.Thread.Sleep(100)
            End Try
        Next
    End Sub

    ' The mails received, oldest first, each as its decoded headers From, To and Subject, its text and the names of its
    ' attachments (each saved as <box>.<name>, see Attachment).
    Public Function Mails() As List(Of String)
        Dim py As String = "import email,email.header,sys" & vbLf & "m=email.message_from_binary_file(open(sys.argv[1],'rb'))" & vbLf &
            "print('From: '+m['From']);print('To: '+m['To']);print('Subject: '+str(email.header.make_header(email.header.decode_header(m['Subject']))))" & vbLf &
            "t=[p for p in m.walk() if p.get_content_type()=='text/plain' and not p.get_filename()][0];print(t.get_payload(decode=True).decode(),end='')" & vbLf &
            "for p in m.walk():" & vbLf & " if p.get_filename(): print('\nAttachment: '+p.get_filename(),end='');open('" & box & ".'+p.get_filename(),'wb').write(p.get_payload(decode=True))"
        File.WriteAllText(box & ".py", py)
        Return Directory.GetFiles(Path.Combine(box, "new")).OrderBy(Function(f) File.GetLastWriteTimeUtc(f)).Select(Function(f)
                Dim p As Process = Process.Start(New ProcessStartInfo("/usr/bin/python3", box & ".py " & f) With {.UseShellExecute = False, .RedirectStandardOutput = True})
                Dim text As String = p.StandardOutput.ReadToEnd()
                p.WaitForExit()
                Return text
            End Function).ToList()
    End Function

    ' The file saved by Mails of the attachment named name.
    Public Function Attachment(ByVal name As String) As String
        Return box & "." & name
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        server.Kill()
        server.WaitForExit()
    End Sub

End Class
