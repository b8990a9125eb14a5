' Drives the main form's ribbon actions for data exchange and licensing. Grid handlers read the
' focused row of GridView1 to open a booking dialog or show a reset code, and tint rows flagged as
' duplicates. The export and import handlers move the whole data folder at Daten.PhysDBPath
' through nested ZipLib archives, with a Ladebalken progress form. The licence handler picks a
' checkout page from the program variant and seat count, or falls back to a prepared support
' e-mail. Import ends the application once it completes, so no code after it on that path runs.
Imports System.Threading
Imports System.Drawing.Text
Imports TeltaVan.Variablen
Imports System.Data.OleDb
Imports System.IO
Imports DevExpress.XtraGrid.Views.Grid
Imports GalraLixFTPClient
Imports DevExpress.XtraEditors

Partial Public Class Form1
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region "Kontierung"
    ''' <summary>
    ''' Kontierung Reise
    ''' </summary>
    Friend Sub KontierungReise()
        Dim GV As GridView = Me.GridView1

        ' Rows whose FibuExport cell is true are left alone, so the dialog opens only for rows not
        ' yet marked as exported. The Object cell value is converted to Boolean implicitly.
        If GV.GetRowCellValue(GV.FocusedRowHandle, "FibuExport") Then Exit Sub

        ' The dialog receives only the ReiseID of the focused row and loads everything else
        ' itself. Its result is not evaluated here.
        Dim reiseID As Integer = GV.GetRowCellValue(GV.FocusedRowHandle, "ReiseID")
        Dim fibu As New Kontierung(reiseID)
        If fibu.ShowDialog() = Windows.Forms.DialogResult.OK Then
        End If
    End Sub
#End Region

#Region "GridView1_RowStyle"
    Private Sub GridView1_RowStyle(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowStyleEventArgs) Handles GridView1.RowStyle
        Dim View As GridView = sender
        ' Negative row handles belong to special rows such as group rows, which have no data
        ' cells, so only real data rows are checked.
        If e.RowHandle >= 0 Then
            Dim val As Boolean = GridView1.GetRowCellValue(e.RowHandle, "Dublette")
            ' A true Dublette cell gives the row a Salmon to SeaShell gradient. Other rows keep
            ' the view's default appearance because the event starts from that appearance.
            If val = True Then
                e.Appearance.BackColor = System.Drawing.Color.Salmon
                e.Appearance.BackColor2 = System.Drawing.Color.SeaShell
            End If
        End If
    End Sub
#End Region

#Region "Cont_Code_Click"
    Private Sub Cont_Code_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Cont_Code.Click
        Dim aDatum As Date
        Dim code As Integer = 0

        Dim GV As GridView = Me.GridView1

        ' A code is only computed for locked rows. For any other row, code stays 0 and the else
        ' branch below reports the generic error.
        If GV.GetRowCellValue(GV.FocusedRowHandle, "gesperrt") Then
            Try
                ' neuen Code generieren
                aDatum = GV.GetRowCellValue(GV.FocusedRowHandle, "x_abgeschlossen")
                ' The code is derived solely from the x_abgeschlossen date. If that cell cannot be
                ' read as a Date, the catch shows the date error. Code then stays 0, so the
                ' generic error message follows as a second box.
                code = Hilfsfunktionen.ReiseCode(aDatum)
            Catch ex As Exception
                XtraMessageBox.Show("Codegenerierung nicht möglich!", "Datumsfehler", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If

        ' Any positive value counts as a valid code. Zero means either the row was not locked or
        ' generation failed.
        If code > 0 Then
            XtraMessageBox.Show(Me, "Code: " & code.ToString, "Code Status rücksetzen", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            XtraMessageBox.Show("Codegenerierung nicht möglich!", "Unbekannter Fehler", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub
#End Region

#Region "Kostenstelle"
    Private Sub bbiKostenstelle1_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiKostenstelle1.ItemClick
        ' Both cost-centre handlers only open their modal editor. Saving is left to the dialog,
        ' since the OK result triggers nothing here.
        Dim stelle As New Kostst1
        If stelle.ShowDialog() = Windows.Forms.DialogResult.OK Then
        End If
    End Sub
    Private Sub bbiKostenstelle2_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiKostenstelle2.ItemClick
        Dim stelle As New Kostst2
        If stelle.ShowDialog() = Windows.Forms.DialogResult.OK Then
        End If
    End Sub
#End Region

#Region "VersionsInfo"
    Private Sub bbiVersInfo_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiVersInfo.ItemClick
        Dim vers As New VersInfo
        If vers.ShowDialog() = Windows.Forms.DialogResult.OK Then
        End If
    End Sub
#End Region

#Region "Lizenzbestellung"
    Private Sub bbiUpdate_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiUpdate.ItemClick

        Dim uri As String

        ' The target follows from the program variant first and the seat count second. For
        ' example, NETZWERK with gl_anzahlMitarbeiter = 50 opens the fifty-seat checkout page,
        ' while a count of 20 matches no Case and falls back to the support e-mail. A variant
        ' matching no Case leaves uri as Nothing. VB string comparison treats that as equal to "",
        ' so nothing is opened.
        Select Case Variablen.gl_programmVariante
            Case BDDProg_Typ.DEMO
                uri = "https://secure.shareit.com/shareit/checkout.html?PRODUCT[300736603]=1&DELIVERY[300736603]=EML&languageid=2&nolselection=1&currencies=EUR"
            Case BDDProg_Typ.FREE
                uri = Setup.Homepage
            Case BDDProg_Typ.SINGLE
                ' Single-user installs with the application module or the network flag have no
                ' direct checkout page. They are sent to the e-mail request and uri is cleared so
                ' no browser opens as well.
                If Variablen.MODUL_ANTRAG Or Variablen.PROG_VERSION_NETZWERK Then
                    uri = ""
                    EmailUpdate()
                Else
                    Select Case Variablen.gl_anzahlMitarbeiter
                        Case 3
                            uri = "https://secure.shareit.com/shareit/checkout.html?PRODUCT[300737058]=1&DELIVERY[300737058]=EML&languageid=2&nolselection=1&currencies=EUR"
                        Case 10
                            uri = "https://secure.shareit.com/shareit/checkout.html?PRODUCT[300737057]=1&DELIVERY[300737057]=EML&languageid=2&nolselection=1&currencies=EUR"
                        Case 25
                            uri = "https://secure.shareit.com/shareit/checkout.html?PRODUCT[300737059]=1&DELIVERY[300737059]=EML&languageid=2&nolselection=1&currencies=EUR"
                        Case Else
                            uri = ""
                            EmailUpdate()
                    End Select
                End If
            Case BDDProg_Typ.NETZWERK 'Netzwerk
                ' Network installs with the application module always go through the e-mail
                ' request, whatever the seat count.
                If Variablen.MODUL_ANTRAG Then
                    uri = ""
                    EmailUpdate()
                Else
                    Select Case Variablen.gl_anzahlMitarbeiter
                        Case 3
                            uri = "https://secure.shareit.com/shareit/checkout.html?PRODUCT[300737061]=1"
                        Case 10
                            uri = "https://secure.shareit.com/shareit/checkout.html?PRODUCT[300737062]=1"
                        Case 25
                            uri = "https://secure.shareit.com/shareit/checkout.html?PRODUCT[300737063]=1"
                        Case 50
                            uri = "https://secure.shareit.com/shareit/checkout.html?PRODUCT[300742843]=1"
                        Case 100
                            uri = "https://secure.shareit.com/shareit/checkout.html?PRODUCT[300742844]=1"
                        Case 250
                            uri = "https://secure.shareit.com/shareit/checkout.html?PRODUCT[300742845]=1"
                        Case 500
                            uri = "https://secure.shareit.com/shareit/checkout.html?PRODUCT[300742846]=1"
                        Case Else
                            uri = ""
                            EmailUpdate()
                    End Select
                End If
        End Select

        Try
            ' An empty uri marks the paths already handled by EmailUpdate. Process.Start with a
            ' web address opens it in the default handler. Any failure there is reported as a
            ' connection problem.
            If uri <> "" Then
                Dim pr As Process
                pr = New Process
                System.Diagnostics.Process.Start(uri)
            End If
        Catch ex As Exception
            XtraMessageBox.Show("Keine Internetverbindung möglich!" + ControlChars.NewLine + _
                     "Prüfen Sie ihre Einstellungen oder versuchen Sie es später noch einmal.", "Reisekosten 2010", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub
    Private Sub EmailUpdate()
        Try
            ' The body collects everything support needs to quote a renewal. It holds the licence
            ' version, program name and version, operating system, the application-module and
            ' network flags when set, and the licence key from GetLizenzKey.
            Dim massage As String = "Reisekosten Lizenz abgelaufen." & ControlChars.NewLine
            massage &= "Lizenz: " & Lizenzversion.ToString
            massage &= "" & ControlChars.NewLine & ControlChars.NewLine & _
                       "Hallo Support-Team," & ControlChars.NewLine & ControlChars.NewLine & _
                       "ich verwende das Programm " & Setup.ProgName & " in der Version " & System.Windows.Forms.Application.ProductVersion.ToString & " mit dem Betriebsystem " & ModuleMain.OS_Version().ToString & "."
            If Variablen.MODUL_ANTRAG Then
                massage &= ControlChars.NewLine & "inklusive Antragsverfahren"
            End If
            If Variablen.PROG_VERSION_NETZWERK Then
                massage &= ControlChars.NewLine & "Netzwerkversion"
            End If
            massage &= ControlChars.NewLine & "Lizenz: " & GetLizenzKey()
            massage &= ControlChars.NewLine & ControlChars.NewLine & "Ich bitte um ein Angebot für die Verlängerung meiner Lizenz!"
            ' A mailto body cannot hold raw line breaks or reserved characters. Each CR+LF pair becomes
            ' one LF and the body is percent-encoded, so "abgelaufen." followed by a new line becomes "abgelaufen.%0ALizenz%3A ...".
            massage = Uri.EscapeDataString(Replace(massage, ControlChars.NewLine, vbLf))
            ' Starting a mailto address hands the message to the default mail client. If no client
            ' is registered, the exception text is shown in the catch below.
            System.Diagnostics.Process.Start("mailto:" & Setup.Support & "?subject=Reisekosten Lizenz&body=" & massage)
        Catch ex As Exception
            XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try
    End Sub
#End Region

#Region "Datenbank-Export"
    ''' <summary>
    ''' DatenbankExport
    ''' </summary>
    Private Sub bbiDatenbankExport_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiDatenbankExport.ItemClick
        Dim FB As New System.Windows.Forms.FolderBrowserDialog
        FB.RootFolder = System.Environment.SpecialFolder.MyComputer
        FB.ShowNewFolderButton = False
        FB.Description = "Datenbank-Export"
        If FB.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim sZipPath As String = ""
            Dim sFolderPath As String = ""
            Dim sText As String = ""
            ' The archive is written into the folder the user picked. RKDaten is a temporary
            ' subfolder that holds the three partial archives until they are packed into
            ' RKDaten.RKex.
            sFolderPath = FB.SelectedPath & "\"
            sZipPath = sFolderPath & "RKDaten.RKex"

            Threading.Thread.Sleep(100)

            Dim ladeBal As Ladebalken = Nothing
            Try
                ' All work runs on the UI thread. The repeated DoEvents calls let the progress
                ' form repaint, and the wait cursor is set again after each one because processing
                ' messages can reset Cursor.Current.
                Cursor.Current = Cursors.WaitCursor
                ladeBal = New Ladebalken
                ladeBal.PB1.Properties.Maximum = 6
                ladeBal.PB1.Position = 0
                ladeBal.Label1.Text = "Export wird vorbereitet..."
                ladeBal.Show()
                Windows.Forms.Application.DoEvents()

                ' The temporary folder must exist before ZipLib writes the partial archives into
                ' it.
                System.IO.Directory.CreateDirectory(sFolderPath & "RKDaten")
                Windows.Forms.Application.DoEvents()

                Cursor.Current = Cursors.WaitCursor
                ladeBal.PB1.Position += 1
                ladeBal.Label1.Text = "System wird exportiert..."
                Windows.Forms.Application.DoEvents()
                Cursor.Current = Cursors.WaitCursor
                ' Three partial archives are built in a fixed order: System, Templates, then the
                ' whole PhysDBPath folder. The import unpacks them under the same names into the
                ' same targets, so the names here and there must stay matched.
                ZipLib.CreateArchive(sFolderPath & "RKDaten\RKSystemExp.zip", Daten.PhysDBPath & "\System")

                ladeBal.PB1.Position += 1
                ladeBal.Label1.Text = "Templates wird exportiert..."
                Windows.Forms.Application.DoEvents()
                Cursor.Current = Cursors.WaitCursor
                ZipLib.CreateArchive(sFolderPath & "RKDaten\RKTemplatesExp.zip", Daten.PhysDBPath & "\Templates")

                ladeBal.PB1.Position += 1
                ladeBal.Label1.Text = "Daten werden exportiert..."
                Windows.Forms.Application.DoEvents()
                Cursor.Current = Cursors.WaitCursor
                ZipLib.CreateArchive(sFolderPath & "RKDaten\RKDatenExp.zip", Daten.PhysDBPath)

                ladeBal.PB1.Position += 1
                ladeBal.Label1.Text = "Export-Datei wird erstellt..."
                Windows.Forms.Application.DoEvents()
                Cursor.Current = Cursors.WaitCursor
                ' Only the result of the final packing step is checked. A false return keeps the
                ' temporary files and shows the failure message. An exception from any step lands
                ' in the catch instead.
                If ZipLib.CreateArchive(sZipPath, sFolderPath & "RKDaten") Then
                    ladeBal.PB1.Position += 1
                    ladeBal.Label1.Text = "Temporäre Dateien werden gelöscht..."
                    Windows.Forms.Application.DoEvents()

                    Cursor.Current = Cursors.WaitCursor
                    ' The partial archives are deleted before the folder because Directory.Delete
                    ' without the recursive flag only removes an empty directory.
                    System.IO.File.Delete(sFolderPath & "RKDaten\RKSystemExp.zip")
                    System.IO.File.Delete(sFolderPath & "RKDaten\RKTemplatesExp.zip")
                    System.IO.File.Delete(sFolderPath & "RKDaten\RKDatenExp.zip")
                    Windows.Forms.Application.DoEvents()
                    Cursor.Current = Cursors.WaitCursor
                    System.IO.Directory.Delete(sFolderPath & "RKDaten")

                    ladeBal.Close()
                    Windows.Forms.Application.DoEvents()
                    Cursor.Current = Cursors.Default
                    sText = "Export der Datenbank nach " & sZipPath & " erfolgreich abgeschlossen."
                    XtraMessageBox.Show(sText, "Reisekosten", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Else
                    ladeBal.Close()
                    Cursor.Current = Cursors.Default
                    XtraMessageBox.Show("Die Datenbank konnte nicht exportiert werden. Versuchen Sie es erneut.", "Reisekosten", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Windows.Forms.Application.DoEvents()
                End If

            Catch ex As Exception
                ' Cleanup runs step by step, each in its own Try. Files from steps that were never
                ' reached simply fail to delete without stopping the removal of the others.
                If ladeBal IsNot Nothing Then ladeBal.Close()
                Try ' irgendwas hat nicht geklappt
                    System.IO.File.Delete(sFolderPath & "RKDaten\RKSystemExp.zip")
                Catch
                End Try
                Try ' irgendwas hat nicht geklappt
                    System.IO.File.Delete(sFolderPath & "RKDaten\RKTemplatesExp.zip")
                Catch
                End Try
                Try ' irgendwas hat nicht geklappt
                    System.IO.File.Delete(sFolderPath & "RKDaten\RKDatenExp.zip")
                Catch
                End Try
                Try ' irgendwas hat nicht geklappt
                    System.IO.Directory.Delete(sFolderPath & "RKDaten")
                Catch
                End Try
                Cursor.Current = Cursors.Default
                XtraMessageBox.Show("Die Datenbank konnte nicht exportiert werden. Versuchen Sie es erneut.", "Reisekosten", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Windows.Forms.Application.DoEvents()
            End Try
        End If
    End Sub
#End Region

#Region "Datenbank-Import"
    ''' <summary>
    ''' Datenbank-Import
    ''' </summary>
    Private Sub bbiDatenbankImport_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiDatenbankImport.ItemClick
        Dim [OF] As New OpenFileDialog
        Dim error1 As Boolean = False
        Dim text As String = ""
        Dim sText As String = ""

        ' GetFolderPath returns an empty string for MyComputer, so the HOMEDRIVE fallback is what
        ' normally sets the start folder.
        [OF].InitialDirectory = System.Environment.GetFolderPath(Environment.SpecialFolder.MyComputer)
        If [OF].InitialDirectory = "" Then
            [OF].InitialDirectory = System.Environment.GetEnvironmentVariable("HOMEDRIVE")
        End If
        [OF].Multiselect = False
        [OF].Title = "Datenbank-Export auswählen"
        [OF].Filter = "Reisekosten Datenbank Export (*.RKex)|*.RKex"
        If [OF].ShowDialog = Windows.Forms.DialogResult.OK Then
            If System.IO.File.Exists([OF].FileName) Then
                text = "Achtung!" & ControlChars.NewLine
                text &= "Stellen Sie sicher, dass Ihre Daten gesichert sind!" & ControlChars.NewLine
                text &= "ALLE Reisekosten-Daten (Reisen, Stammdaten, Einstellungen, Lizenzen) ALLER vorhandenen Firmen werden überschrieben!" & ControlChars.NewLine
                text &= "Das Überschreiben lässt sich nicht rückgängig machen!" & ControlChars.NewLine & ControlChars.NewLine
                text &= "Sind Sie sicher?" & ControlChars.NewLine
                ' Nothing is touched unless the user confirms. The import overwrites the data of
                ' every company in place and keeps no backup of its own.
                If XtraMessageBox.Show(text, "Reisekosten", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.Yes Then

                    sText = "Das Programm wird anschließend beendet."
                    XtraMessageBox.Show(sText, "Reisekosten", MessageBoxButtons.OK, MessageBoxIcon.Information)

                    Dim ladeBal As Ladebalken = Nothing
                    Try

                        ladeBal = New Ladebalken
                        ladeBal.PB1.Properties.Maximum = 5
                        ladeBal.PB1.Position = 0
                        ladeBal.Label1.Text = "Export-Datei wird extrahiert..."
                        ladeBal.Show()
                        Windows.Forms.Application.DoEvents()

                        ' The .RKex file is unpacked straight into PhysDBPath. This places the
                        ' three partial archives beside the live data before each is expanded into
                        ' its target.
                        ZipLib.ExtractArchive([OF].FileName, Daten.PhysDBPath)

                        ladeBal.PB1.Position += 1
                        ladeBal.Label1.Text = "System wird wiederhergestellt..."
                        Windows.Forms.Application.DoEvents()
                        ' error1 chains the three restore steps. Once one partial archive is
                        ' missing, every later step is skipped and also marks the error. For
                        ' example, a missing RKSystemExp.zip leaves Templates and data untouched.
                        If System.IO.File.Exists(Daten.PhysDBPath & "\RKSystemExp.zip") Then
                            ZipLib.ExtractArchive(Daten.PhysDBPath & "\RKSystemExp.zip", Daten.PhysDBPath & "\System")
                        Else
                            error1 = True
                        End If

                        ladeBal.PB1.Position += 1
                        ladeBal.Label1.Text = "Templates wird wiederhergestellt..."
                        Windows.Forms.Application.DoEvents()
                        If Not error1 And System.IO.File.Exists(Daten.PhysDBPath & "\RKTemplatesExp.zip") Then
                            ZipLib.ExtractArchive(Daten.PhysDBPath & "\RKTemplatesExp.zip", Daten.PhysDBPath & "\Templates")
                        Else
                            error1 = True
                        End If

                        ladeBal.PB1.Position += 1
                        ladeBal.Label1.Text = "Daten werden wiederhergestellt..."
                        Windows.Forms.Application.DoEvents()
                        ' The data archive is unpacked into PhysDBPath itself, over the existing
                        ' files, after System and Templates have been restored into their
                        ' subfolders.
                        If Not error1 And System.IO.File.Exists(Daten.PhysDBPath & "\RKDatenExp.zip") Then
                            ZipLib.ExtractArchive(Daten.PhysDBPath & "\RKDatenExp.zip", Daten.PhysDBPath)
                        Else
                            error1 = True
                        End If

                        ladeBal.PB1.Position += 1
                        ladeBal.Label1.Text = "Temporäre Dateien werden entfernt..."
                        Windows.Forms.Application.DoEvents()

                        ' The partial archives are removed on every path, also after an error, so
                        ' they are not left in the data folder. A failed delete is ignored.
                        Try
                            System.IO.File.Delete(Daten.PhysDBPath & "\RKSystemExp.zip")
                        Catch
                        End Try
                        Try
                            System.IO.File.Delete(Daten.PhysDBPath & "\RKTemplatesExp.zip")
                        Catch
                        End Try
                        Try
                            System.IO.File.Delete(Daten.PhysDBPath & "\RKDatenExp.zip")
                        Catch
                        End Try

                        ladeBal.Close()

                        If error1 Then
                            XtraMessageBox.Show("Beim Import ist ein Fehler aufgetreten!", "Reisekosten", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Else
                            XtraMessageBox.Show("Import abgeschlossen.", "Reisekosten", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        End If

                        ' The application ends after both success and a missing-archive error. The
                        ' already running session then never works with the replaced files. The
                        ' End statement stops the process even if Application.Exit leaves it
                        ' running.
                        Application.Exit()
                        End
                    Catch oException As Exception
                        ' An exception skips the exit, so the program keeps running on whatever
                        ' was already extracted. Only the temporary archives are cleared before
                        ' the message is shown.
                        If ladeBal IsNot Nothing Then ladeBal.Close()
                        Try
                            System.IO.File.Delete(Daten.PhysDBPath & "\RKSystemExp.zip")
                        Catch
                        End Try
                        Try
                            System.IO.File.Delete(Daten.PhysDBPath & "\RKTemplatesExp.zip")
                        Catch
                        End Try
                        Try
                            System.IO.File.Delete(Daten.PhysDBPath & "\RKDatenExp.zip")
                        Catch
                        End Try
                        XtraMessageBox.Show("Beim Import ist ein Fehler aufgetreten!" + ControlChars.NewLine + _
                        oException.Message, "Reisekosten", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End Try
                End If
            End If
        End If
    End Sub
#End Region

#Region "Auto-Nummer"
    ''' <summary>
    ''' Auto-Nummer
    ''' </summary>
    Private Sub bbiAutoNummer_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAutoNummer.ItemClick
        Try
            ' The numbering dialog runs modally. Any exception while creating or showing it is
            ' shown with its full text instead of ending the application.
            Dim aut As New AutoNummer
            If aut.ShowDialog() = Windows.Forms.DialogResult.OK Then
            End If
        Catch ex As Exception
            XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try
    End Sub
#End Region

#Region "Reisekosten-Export"
    ''' <summary>
    ''' Reisekosten-Export
    ''' </summary>
    Private Sub bbiExportVMA_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiExportVMA.ItemClick
        Try
            ' The export runs entirely inside the ExportVMA dialog. Its result is not evaluated
            ' here.
            Dim autEx As New ExportVMA
            If autEx.ShowDialog() = Windows.Forms.DialogResult.OK Then
            End If
        Catch ex As Exception
            XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try
    End Sub
#End Region

    Private Sub bbiExportCloud_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiExportCloud.ItemClick
        ' Unlike the other dialog handlers, this one has no Try, so an exception from CloudExport
        ' propagates to the caller.
        Dim autEx As New CloudExport
        autEx.ShowDialog()
    End Sub

    Private Sub bbiCloudInfos_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiCloudInfos.ItemClick
        ' The address is formed by joining the two Setup values directly, with no separator added,
        ' and is opened in the default handler.
        System.Diagnostics.Process.Start(Setup.LinkBestell & Setup.HomepageTrackingID)
    End Sub
End Class
