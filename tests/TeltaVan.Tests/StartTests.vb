' The start of TeltaVan after the install: first company from the template, main window, exit.
<Collection("TeltaVan")>
Public Class StartTests

    <Fact>
    Public Sub FirstStartMakesCompanyFromTemplateAndExitSavesItUnderItsName()
        Dim tv As Program = Program.Installed()
        Dim rc As Integer
        ' The same first start as elsewhere: confirm a new database, name the company, then exit
        ' saving it as Muster.
        Dim seen As String = tv.Run("TeltaVan.exe", "OK,set:Firma=Muster GmbH,click:btn_ok,click:AppMenu_btnBeenden,set:txt_name=Muster,click:btn_ok", rc)
        Assert.Contains("Möchten Sie eine neue Datenbank anlegen", seen)
        Assert.DoesNotContain("Fehler", seen)
        Assert.Equal(0, rc)
        Dim company As String = Program.Data & "/Muster.rkdb"
        Assert.Equal("Muster GmbH", Program.Query(company, "SELECT Wert FROM Einstellungen WHERE Einstellung='FirmendatenFirma'"))
        ' The database version comes with the template the company is made from.
        Assert.Equal("00006.00001.00016", Program.Query(company, "SELECT DBVersion FROM Optionen"))
        ' Saving under the company name leaves no file under the first start's name Neu.rkdb.
        Assert.False(File.Exists(Program.Data & "/Neu.rkdb"))
        Assert.True(File.Exists(Program.Data & "/Mandant/Muster.lnk"))
    End Sub

    <Fact>
    Public Sub EmptyCompanyNameIsRefusedAtFirstStart()
        Dim tv As Program = Program.Installed()
        Dim rc As Integer
        ' Confirming with an empty name brings a message; the company is then named, and the run
        ' ends with exit, without the saving dialog.
        Dim seen As String = tv.Run("TeltaVan.exe", "OK,click:btn_ok,OK,set:Firma=Muster GmbH,click:btn_ok,exit", rc)
        Assert.Contains("Der Firmenname muß belegt werden!", seen)
        ' Without the naming on exit the company stays in Neu.rkdb, with its name set only after
        ' the refusal.
        Assert.Equal("Muster GmbH", Program.Query(Program.Data & "/Neu.rkdb", "SELECT Wert FROM Einstellungen WHERE Einstellung='FirmendatenFirma'"))
    End Sub

End Class
