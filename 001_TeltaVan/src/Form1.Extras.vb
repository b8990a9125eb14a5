Option Explicit On 
Imports System.Data.OleDb
Imports System.IO
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraEditors
Imports ICSharpCode
Partial Public Class Form1
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm


#Region "Events"


    ''' <summary>
    ''' Shows the Entfernungen form modally and disposes it afterwards. The dialog result is
    ''' compared with OK, but nothing follows either outcome, so any saving happens inside that
    ''' form.
    ''' </summary>
    Private Sub BarButton_stamm_entfernung_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButton_stamm_entfernung.ItemClick
        Dim fo As Form
        fo = New Entfernungen()
        If fo.ShowDialog() = Windows.Forms.DialogResult.OK Then
        End If
        fo.Dispose()
    End Sub

    ''' <summary>
    ''' Starts the executable in the System subfolder of Daten.PhysDBPath, the same path that
    ''' bbiFernwUpdate_ItemClick downloads to. If the file is missing, nothing happens and no
    ''' message appears. Only exceptions from Process.Start are shown.
    ''' </summary>
    Private Sub BarButton_hilfe_fernbetreuung_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButton_hilfe_fernbetreuung.ItemClick
        Try
            Dim sFile As String = Daten.PhysDBPath & "\System\pcvisit.exe"
            If System.IO.File.Exists(sFile) = True Then
                System.Diagnostics.Process.Start(sFile)
            End If
        Catch ex As Exception
            XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try
    End Sub

    ''' <summary>
    ''' Saves the chosen month and traveller as mandant settings, then writes the settings dataset
    ''' back. Only after that does it open ReiseExportFTP modally, so the stored values are in place
    ''' before the dialog runs.
    ''' </summary>
    Private Sub BarButton_rei_exportftp_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButton_rei_exportftp.ItemClick
        Dim fo As ReiseExportFTP
        Try
            Dim loConnLog As Boolean = Daten.ConnLog
            fo = New ReiseExportFTP
            Try
                ' The month is stored as two-digit month, a dot and a four-digit year. If
                ' EditValue is empty or not a date, CDate throws, the empty Catch swallows it, and
                ' the key keeps its earlier value.
                Einstellungen.setKonfigMandant("LetzterMonat", Format(CDate(AuswahlDatum1.EditValue), "MM.yyyy"))
            Catch
            End Try
            Try
                With bbiReisendeAusw
                    ' Stores the traveller selector's caption text exactly as displayed.
                    ' ReisendAuswClick sets that caption either to the clicked item's caption or
                    ' to "alle".
                    Einstellungen.setKonfigMandant("LetzterMitarbeiter", .Caption)
                End With
            Catch
            End Try
            ' Writes the settings dataset back so that the two keys set above are saved before the
            ' export dialog opens.
            Update_DSEinstellungen(True)
            If fo.ShowDialog() = Windows.Forms.DialogResult.OK Then
            End If
        Catch ex As Exception
            Alert(ex.ToString, "Formular: " & Me.Name.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Makes the grid's context menu act on the row under the mouse pointer. A single existing
    ''' selection is cleared first. When the click lands on a row, that row is focused and selected.
    ''' When two or more rows were already selected, they stay selected and the clicked row is added
    ''' to them.
    ''' </summary>
    Private Sub GridView1_ShowGridMenu(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Grid.GridMenuEventArgs) Handles GridView1.ShowGridMenu
        Dim hitInfo As DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitInfo
        Dim Vv As DevExpress.XtraGrid.Views.Grid.GridView
        Try
            Vv = CType(sender, DevExpress.XtraGrid.Views.Grid.GridView)
            hitInfo = Vv.CalcHitInfo(e.Point)
       
            ' With exactly one selected row the loop runs once (n = 0) and unselects it. A
            ' selection of several rows is left untouched.
            If Vv.SelectedRowsCount = 1 Then
                For n As Integer = 0 To Vv.SelectedRowsCount - 1
                    Vv.UnselectRow(Vv.GetSelectedRows()(n))
                Next
            End If
            If hitInfo.InRow Then
                Vv.FocusedRowHandle = hitInfo.RowHandle
                Vv.SelectRow(Vv.FocusedRowHandle)
            End If
        Catch ex As Exception
            Alert(ex.ToString, "Formular: " & Me.Name.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Hands the focused row's ReiseID to the FTP export dialog before showing it. If the value
    ''' cannot be converted to an integer, the exception goes to Alert and the dialog is not shown.
    ''' </summary>
    Private Sub Cont_FTP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cont_FTP.Click
        Dim fo As ReiseExportFTP
        Try
            fo = New ReiseExportFTP()
            With GridView1
                fo._ReiseNr = CInt(.GetRowCellValue(.FocusedRowHandle, "ReiseID"))
            End With
            If fo.ShowDialog() = Windows.Forms.DialogResult.OK Then
            End If
        Catch ex As Exception
            Alert(ex.ToString, "Formular: " & Me.Name.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the FTP browser form modally. Its result is not used.
    ''' </summary>
    Private Sub BarButton_ftp_browser_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButton_ftp_browser.ItemClick
        Try
            Dim fo As FTPBrowser
            fo = New FTPBrowser
            If fo.ShowDialog() = Windows.Forms.DialogResult.OK Then
            End If
        Catch ex As Exception
            Alert(ex.ToString, "Formular: " & Me.Name.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the FTP import settings form modally. Its result is not used.
    ''' </summary>
    Private Sub BarButton_ftp_einstellungen_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButton_ftp_einstellungen.ItemClick
        Try
            Dim fo As FTPImportEinstellungen
            fo = New FTPImportEinstellungen
            If fo.ShowDialog() = Windows.Forms.DialogResult.OK Then
            End If
        Catch ex As Exception
            Alert(ex.ToString, "Formular: " & Me.Name.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the FirmaExportFTP form modally. Its result is not used.
    ''' </summary>
    Private Sub BarButton_hilfe_firmasenden_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButton_hilfe_firmasenden.ItemClick
        Try
            Dim fo As FirmaExportFTP
            fo = New FirmaExportFTP
            If fo.ShowDialog() = Windows.Forms.DialogResult.OK Then
            End If
        Catch ex As Exception
            Alert(ex.ToString, "Formular: " & Me.Name.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' This ribbon button, BarLargeButton_Copy2, BarButton_Rei_Copy and the context entry Cont_Copy
    ''' all route to ReiseCopy.
    ''' </summary>
    Private Sub BarLargeButton_Copy_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarLargeButton_Copy.ItemClick
        ReiseCopy()
    End Sub

    Private Sub BarLargeButton_Copy2_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarLargeButton_Copy2.ItemClick
        ReiseCopy()
    End Sub


    Private Sub BarButton_Rei_Copy_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButton_Rei_Copy.ItemClick
        ReiseCopy()
    End Sub

    ''' <summary>
    ''' Copying is OpenReise called with True. The open paths (Cont_Open and the Reise group caption
    ''' button) pass False, so this flag is the only thing that separates copy from open here.
    ''' </summary>
    Private Sub ReiseCopy()

        Me.OpenReise(True)
    End Sub

    ''' <summary>
    ''' Both exit buttons, this one and BarLargeButton_exit2, go through FClose.
    ''' </summary>
    Private Sub AppMenu_btnBeenden_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles AppMenu_btnBeenden.ItemClick
        FClose()
    End Sub

    ''' <summary>
    ''' This method has no Handles clause, so it runs only if it is attached at runtime with
    ''' AddHandler. It reloads the trip list.
    ''' </summary>
    Private Sub MitarbeiterBarEdit_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        ReisenFüllen()
    End Sub

    Private Sub BarLargeButton_exit2_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarLargeButton_exit2.ItemClick
        FClose()
    End Sub

    ''' <summary>
    ''' Opens the Fremdwaehrung form modally and disposes it afterwards.
    ''' </summary>
    Private Sub BarButton_stamm_Fremdwa_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButton_stamm_Fremdwa.ItemClick
        Dim fo As Form
        fo = New Fremdwaehrung()
        If fo.ShowDialog() = Windows.Forms.DialogResult.OK Then
        End If
        fo.Dispose()
    End Sub

    ''' <summary>
    ''' Opens the Kurse form modally and disposes it. RibbonPageGroup_Waehrungen opens the same
    ''' form.
    ''' </summary>
    Private Sub BarButton_stamm_Kurse_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButton_stamm_Kurse.ItemClick
        Dim fo As Form
        fo = New Kurse()
        If fo.ShowDialog() = Windows.Forms.DialogResult.OK Then
        End If
        fo.Dispose()
    End Sub

    ''' <summary>
    ''' On closing, removes a working folder under the user's TEMP directory together with its
    ''' contents. Delete errors such as locked files are swallowed so they cannot block closing.
    ''' </summary>
    Private Sub Form1_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim strPath As String = System.Environment.GetEnvironmentVariable("TEMP") & "\JalsaVel"
        If System.IO.Directory.Exists(strPath) Then
            Try
                Directory.Delete(strPath, True)
            Catch
            End Try
        End If
    End Sub

#End Region

#Region "Eingabefelder"


    Private Sub BarButtonDirektDruck_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonDirektDruck.ItemClick
        DirektDruck()
    End Sub
    ''' <summary>
    ''' Prints the focused trip directly, without preview. It creates a Reisen form for the trip's
    ''' ID, switches on the four print parts (abrechnung, einzel, lohnsteuer, tätigkeit), turns
    ''' preview off and shows the form modally. Any exception on the way, for example a missing
    ''' ReiseID, is reported as "please select a trip".
    ''' </summary>
    Private Sub DirektDruck()
        With GridView1
            Try

                ' CInt(True) is -1 in VB, so this condition excludes group rows. DataRowCount > 0
                ' additionally requires at least one data row. Because And does not short-circuit,
                ' both sides are always evaluated.
                If Not CInt(.IsGroupRow((.FocusedRowHandle))) = -1 And .DataRowCount > 0 Then

                    ' Keeps the focused trip's ID in FocRH before the print form is opened.
                    FocRH = CInt(.GetRowCellValue(.FocusedRowHandle, "ReiseID"))

                    ReiseForm = New Reisen(CInt(.GetRowCellValue(.FocusedRowHandle, "ReiseID")), True, False, False)
                    ReiseForm._p_abrechnung = True
                    ReiseForm._p_einzel = True
                    ReiseForm._p_lohnsteuer = True
                    ReiseForm._p_tätigkeit = True
                    ReiseForm._p_preview = False
                    ReiseForm.ShowDialog()
                End If
            Catch
                XtraMessageBox.Show(Me, "Bitte wählen Sie eine Reise aus!")
            End Try
        End With
    End Sub
    ''' <summary>
    ''' The caption button of the Drucken group does the same as the direct-print button and the
    ''' context menu's print entry.
    ''' </summary>
    Private Sub RibbonPageGroup_Drucken_CaptionButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.Ribbon.RibbonPageGroupEventArgs) Handles RibbonPageGroup_Drucken.CaptionButtonClick
        DirektDruck()
    End Sub

    ''' <summary>
    ''' Builds the status caption from the mandant setting AbgeschlossenBis, appending that stored
    ''' value to the fixed text.
    ''' </summary>
    Private Sub SetAbschlussText()
        With AbschlussText
            .Caption = "Abgeschlossen bis " & Einstellungen.getKonfigMandant("AbgeschlossenBis")
        End With
    End Sub
    Private Sub RibbonPageGroup_Abschluss_CaptionButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.Ribbon.RibbonPageGroupEventArgs) Handles RibbonPageGroup_Abschluss.CaptionButtonClick
        MoAbschluss()
    End Sub

    Private Sub RibbonPageGroup_Monatsuebersicht_CaptionButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.Ribbon.RibbonPageGroupEventArgs) Handles RibbonPageGroup_Monatsuebersicht.CaptionButtonClick
        Monatsuebersicht()
    End Sub

    ''' <summary>
    ''' Although its name says Firmendaten, this handler is wired to the Sonstiges group's caption
    ''' button and opens the Mitarbeiter form.
    ''' </summary>
    Private Sub RibbonPageGroup_Firmendaten_CaptionButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.Ribbon.RibbonPageGroupEventArgs) Handles RibbonPageGroup_Sonstiges.CaptionButtonClick
        Dim fo As Form
        fo = New Mitarbeiter()
        If fo.ShowDialog() = Windows.Forms.DialogResult.OK Then
        End If
        fo.Dispose()
    End Sub

    Private Sub RibbonPageGroup_Orte_CaptionButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.Ribbon.RibbonPageGroupEventArgs) Handles RibbonPageGroup_Orte.CaptionButtonClick
        Dim fo As Form
        fo = New Zielorte()
        If fo.ShowDialog() = Windows.Forms.DialogResult.OK Then
        End If
        fo.Dispose()
    End Sub

    Private Sub RibbonPageGroup_Waehrungen_CaptionButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.Ribbon.RibbonPageGroupEventArgs) Handles RibbonPageGroup_Waehrungen.CaptionButtonClick
        Dim fo As Form
        fo = New Kurse()
        If fo.ShowDialog() = Windows.Forms.DialogResult.OK Then
        End If
        fo.Dispose()
    End Sub

    Private Sub RibbonPageGroup_Kontierung_CaptionButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.Ribbon.RibbonPageGroupEventArgs) Handles RibbonPageGroup_Kontierung.CaptionButtonClick
        KontierungOeffnen()
    End Sub

    Private Sub RibbonPageGroup_Update_CaptionButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.Ribbon.RibbonPageGroupEventArgs) Handles RibbonPageGroup_Update.CaptionButtonClick
        UpdatePruefen()
    End Sub

    Private Sub RibbonPageGroup_Reise_CaptionButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.Ribbon.RibbonPageGroupEventArgs) Handles RibbonPageGroup_Reise.CaptionButtonClick
        OpenReise(False)
    End Sub

    ''' <summary>
    ''' Books the trip's whole open amount as one payment row. It acts only when ZahlOffen is
    ''' greater than zero. It then saves the payment table and reloads the trip list.
    ''' </summary>
    Private Sub ContBezahlt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cont_Bezahlt.Click
        Try
            With GridView1
                If CDec(.GetRowCellValue(.FocusedRowHandle, "ZahlOffen")) > 0 Then
                    Dim iZeile As Integer = 0
                    Dim iZahl As Decimal = 0
                    Dim iReiseID As Integer = CInt(.GetRowCellValue(.FocusedRowHandle, "ReiseID"))
                    Try
                        ' The next receipt number is the highest Belegnummer for this trip plus
                        ' one. For example, existing numbers 1 and 2 give 3. With no payment rows
                        ' yet, Compute yields DBNull, CInt throws, iZeile stays 0 and then becomes
                        ' 1.
                        iZeile = CInt(DSReisen_Auszahlung.Tables(0).Compute("Max(Belegnummer)", "ReiseID=" & iReiseID))
                    Catch
                    End Try

                    Try
                        ' If toDec fails, the Catch leaves iZahl at 0 and the payment row is still
                        ' added.
                        iZahl = toDec(.GetRowCellValue(.FocusedRowHandle, "ZahlOffen"))
                    Catch
                    End Try

                    If Not IsDBNull(iZeile) Then iZeile = iZeile + 1
                    Dim newRow As DataRow = DSReisen_Auszahlung.Tables(0).NewRow
                    newRow("Belegnummer") = iZeile
                    newRow("ReiseID") = iReiseID
                    newRow("BetragBrutto") = iZahl
                    ' The date is stored as the current date's short-date text in the current
                    ' culture, not as a DateTime value.
                    newRow("Datum") = Date.Now.ToShortDateString
                    DSReisen_Auszahlung.Tables(0).Rows.Add(newRow)
                    ' The new row is written back first, and only then is the list reloaded, so
                    ' the reload runs after the save.
                    Update_DSReisen_Auszahlung(False)
                    ReisenFüllen()
                End If
            End With
        Catch ex As Exception
            XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try
    End Sub

    Private Sub RepositoryItemTextEdit5_DateTimeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RepositoryItemTextEdit5.DateTimeChanged
        ReisenFüllen()
    End Sub

    ''' <summary>
    ''' This method has no Handles clause, so it must be attached at runtime. It copies the clicked
    ''' item's caption to the traveller selector before reloading. On any exception the caption
    ''' falls back to "alle".
    ''' </summary>
    Private Sub ReisendAuswClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)

        Try
            bbiReisendeAusw.Caption = e.Item.Caption
            ReisenFüllen()
        Catch ex As Exception
            bbiReisendeAusw.Caption = "alle"

        End Try

    End Sub

    Private Sub bbiMonatsuebersichtMenu_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiMonatsuebersichtMenu.ItemClick
        Monatsuebersicht()
    End Sub

#End Region

#Region "Kontextmenü"

    Private Sub Cont_Open_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Cont_Open.Click
        OpenReise(False)

    End Sub

    Private Sub Cont_Copy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cont_Copy.Click
        ReiseCopy()
    End Sub

    Private Sub Cont_Delete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cont_Delete.Click
        DeleteReise()
    End Sub

    Private Sub Cont_Print_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cont_Print.Click
        DirektDruck()
    End Sub

    Private Sub Cont_Preview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cont_Preview.Click
        VorschauAlle()
    End Sub

    Private Sub Cont_Export_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cont_Export.Click
        ' The ReiseID goes through toDec before CInt, and the resulting integer is passed to
        ' ReiseExport.
        Dim iR As Integer = CInt(toDec(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "ReiseID")))
        ReiseExport(iR)
    End Sub

    ''' <summary>
    ''' Exports the grid view as it is currently shown. The file format is chosen only from the
    ''' extension of the chosen name, checked case-insensitively for pdf, xls and then csv. A name
    ''' with any other ending writes nothing. CSV output uses a semicolon as separator.
    ''' </summary>
    Private Sub Cont_AllExp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cont_AllExp.Click

        Dim SaveFileDialog1 As New SaveFileDialog
        Dim fn As String
        Try

            SaveFileDialog1.Filter = "Semikolon-getrennte Textdatei (*.csv)|*.csv|Excel-Datei (*.xls)|*.xls|Portable Document Format (*.pdf)|*.pdf"
            SaveFileDialog1.InitialDirectory = System.Environment.GetFolderPath(Environment.SpecialFolder.Personal)
            If SaveFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
                fn = SaveFileDialog1.FileName
                If fn <> "" Then
                    If fn.ToLower.EndsWith("pdf") Then
                        GridView1.ExportToPdf(fn)
                    ElseIf fn.ToLower.EndsWith("xls") Then
                        GridView1.ExportToXls(fn)
                    ElseIf fn.ToLower.EndsWith("csv") Then
                        GridView1.ExportToText(fn, ";")
                    End If
                End If
            End If
        Catch ex As Exception
            XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try

    End Sub


#End Region

#Region "Fernwartung"
    ''' <summary>
    ''' Downloads the remote-support executable to the path that BarButton_hilfe_fernbetreuung
    ''' launches. DownloadFile blocks the UI thread, so a progress dialog is run on a separate
    ''' background thread. StopFW closes that dialog whether the download succeeds or fails.
    ''' </summary>
    Private Sub bbiFernwUpdate_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiFernwUpdate.ItemClick
        Try
            Dim downloadFrom As Net.WebClient = New Net.WebClient
            Dim FromURI As New Uri("https://updates.example/downloads/pcvisit.exe")
            Dim ToFile As String = Daten.PhysDBPath & "\System\pcvisit.exe"
            Dim myWebProxy As Net.WebProxy
            myWebProxy = New Net.WebProxy
            ' Uses the default proxy settings for the WebClient request.
            myWebProxy = Net.WebProxy.GetDefaultProxy
            downloadFrom.Proxy = CType(myWebProxy, Net.IWebProxy)
            ' PB is cleared before the thread starts, so WartenAufLadebalken waits for the new
            ' dialog and not for one left from an earlier download.
            PB = Nothing
            ' StartFW runs on this thread and creates and shows the dialog there. That lets the
            ' dialog keep its own message loop while the UI thread sits inside DownloadFile.
            tt = New System.Threading.Thread(New Threading.ThreadStart(AddressOf StartFW))
            tt.IsBackground = True
            tt.Priority = System.Threading.ThreadPriority.Normal
            tt.Start()
            downloadFrom.DownloadFile(FromURI, ToFile)
            Do
            Loop Until downloadFrom.IsBusy = False
            Try
                StopFW()
            Catch
            End Try
        Catch ex As Exception
            ' On a download error the progress dialog is closed before the message box, so the
            ' message is not hidden behind the still-open dialog.
            Try
                StopFW()
            Catch
            End Try
            XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try
    End Sub

    ''' <summary>
    ''' Runs on the worker thread. The dialog is created here, so its window handle belongs to this
    ''' thread. ShowDialog keeps the thread inside the modal loop until LadebalkenSchliessen closes
    ''' the dialog through Invoke.
    ''' </summary>
    Public Sub StartFW()
        PB = New Ladebalken1
        PB.Text = "Download läuft..."
        PB.Label1.Text = "Das Fernwartungstool wird heruntergeladen." & vbNewLine & "Bitte warten Sie..."
        PB.ShowDialog()
        Application.DoEvents()

    End Sub

    ''' <summary>
    ''' Closes the progress dialog from the UI thread. It first waits until the dialog's handle
    ''' exists, then marshals the close onto the dialog's own thread with Invoke, because the form
    ''' was created on the worker thread.
    ''' </summary>
    Private Sub StopFW()
        WartenAufLadebalken()
        If PB IsNot Nothing AndAlso PB.IsHandleCreated Then
            PB.Invoke(New System.Windows.Forms.MethodInvoker(AddressOf LadebalkenSchliessen))
        End If
        Application.DoEvents()
    End Sub

    Private Sub WartenAufLadebalken()
        ' Polls every 10 ms while the worker thread is still alive and the dialog or its handle
        ' does not exist yet. The loop ends as soon as the handle exists or the thread has ended.
        ' Either way, Invoke is called only on a dialog that has a handle.
        Do While tt IsNot Nothing AndAlso tt.IsAlive AndAlso (PB Is Nothing OrElse Not PB.IsHandleCreated)
            System.Threading.Thread.Sleep(10)
        Loop
    End Sub

    ''' <summary>
    ''' Runs on the dialog's thread through Invoke. Setting DialogResult and closing ends ShowDialog
    ''' in StartFW or StartHelpUpd, which lets the worker thread finish.
    ''' </summary>
    Private Sub LadebalkenSchliessen()
        PB.DialogResult = System.Windows.Forms.DialogResult.OK
        PB.Close()
    End Sub
#End Region

#Region "Datum"
    ''' <summary>
    ''' Remembers the date picked in the grid's date editor in _datumedit. If sender is not a
    ''' DateEdit, the cast throws and the error goes to Alert.
    ''' </summary>
    Private Sub RepositoryItemTextEdit5_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RepositoryItemTextEdit5.EditValueChanged
        Try
            Dim xx As DevExpress.XtraEditors.DateEdit = CType(sender, DevExpress.XtraEditors.DateEdit)
            _datumedit = xx.DateTime
        Catch ex As Exception
            Alert(ex.ToString, "Formular: " & Me.Name.ToString)
        End Try
    End Sub

    Private Sub RepositoryItemTextEdit5_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles RepositoryItemTextEdit5.KeyDown
        Try
            Dim xx As DevExpress.XtraEditors.DateEdit = CType(sender, DevExpress.XtraEditors.DateEdit)
            If e.KeyData = Keys.Enter Then

            End If

        Catch ex As Exception
            Alert(ex.ToString, "Formular: " & Me.Name.ToString)
        End Try
    End Sub
#End Region

#Region "Zahlungsstatus"
    ''' <summary>
    ''' One handler serves the Offen, Bezahlt and Alle items. The sender is cast to the
    ''' RibbonBarManager, and its PressedLink supplies the clicked item's caption. That caption is
    ''' copied to bbiZahlStatus, and then the list is reloaded.
    ''' </summary>
    Private Sub bbiZahlStat_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiOffen.ItemClick, bbiBezahlt.ItemClick, bbiAlle.ItemClick
        Try
            Dim barM As DevExpress.XtraBars.Ribbon.RibbonBarManager = CType(sender, DevExpress.XtraBars.Ribbon.RibbonBarManager)
            bbiZahlStatus.Caption = barM.PressedLink.Item.Caption
            ReisenFüllen()
        Catch ex As Exception
            XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try
    End Sub

#End Region

#Region "Handbuch"

    ''' <summary>
    ''' Downloads the help file named by Setup.Hilfe into the System folder, where HilfeAnzeigen
    ''' looks for it. It uses the same background progress dialog pattern as the remote-support
    ''' download, through the shared PB and tt fields.
    ''' </summary>
    Private Sub bbiHilfeUpdate_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiHilfeUpdate.ItemClick
        Try
            Dim downloadFrom As Net.WebClient = New Net.WebClient
            Dim Proxy As New Net.WebProxy

            ' Ensures exactly one slash between base path and file name. A base ending in "/" is
            ' used as it is; otherwise "/" is appended before Setup.Hilfe.
            Dim FromURI As New Uri(IIf(Setup.UpdatePath.EndsWith("/"), Setup.UpdatePath, Setup.UpdatePath & "/") & Setup.Hilfe)
            Dim ToFile As String = Daten.PhysDBPath & "\System\" & Setup.Hilfe
            Proxy = Net.WebProxy.GetDefaultProxy
            downloadFrom.Proxy = CType(Proxy, Net.IWebProxy)
            PB = Nothing
            tt = New System.Threading.Thread(New Threading.ThreadStart(AddressOf StartHelpUpd))
            tt.IsBackground = True
            tt.Priority = System.Threading.ThreadPriority.Normal
            tt.Start()
            downloadFrom.DownloadFile(FromURI, ToFile)
            Do
            Loop Until downloadFrom.IsBusy = False
            Try
                StopHelpUpd()
            Catch
            End Try
        Catch ex As Exception
            Try
                StopHelpUpd()
            Catch
            End Try
            XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try

    End Sub

    ''' <summary>
    ''' This is the help-download counterpart of StartFW, differing only in the dialog texts. It
    ''' runs on the worker thread and blocks in ShowDialog until closed through Invoke.
    ''' </summary>
    Public Sub StartHelpUpd()
        PB = New Ladebalken1
        PB.Text = "Download läuft..."
        PB.Label1.Text = "Die Hilfe wird heruntergeladen." & vbNewLine & "Bitte warten Sie..."
        PB.ShowDialog()
        Application.DoEvents()

    End Sub

    ''' <summary>
    ''' Same closing sequence as StopFW: wait for the dialog handle, then close the dialog on its
    ''' own thread.
    ''' </summary>
    Private Sub StopHelpUpd()
        WartenAufLadebalken()
        If PB IsNot Nothing AndAlso PB.IsHandleCreated Then
            PB.Invoke(New System.Windows.Forms.MethodInvoker(AddressOf LadebalkenSchliessen))
        End If
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Opens the downloaded help file through the shell's file association. A missing file gets a
    ''' request to update the help. A Win32Exception, which occurs when no program can open the
    ''' file, gets a message asking for a PDF reader.
    ''' </summary>
    Private Sub HilfeAnzeigen()
        Try
            Dim sFile As String = Daten.PhysDBPath & "\System\" & Setup.Hilfe
            If System.IO.File.Exists(sFile) = True Then
                System.Diagnostics.Process.Start(sFile)
            Else
                XtraMessageBox.Show(Me, "Die Hilfedatei ist nicht verfügbar. Aktualisiseren Sie die Hilfe!")
            End If
        Catch ex As System.ComponentModel.Win32Exception
            XtraMessageBox.Show("Kein PDF Reader gefunden!" & vbNewLine & "Installieren Sie z.B. Adobe(R) Reader!", "Hilfe", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Catch ex As Exception

            XtraMessageBox.Show(Me, ex.ToString, ex.Source)

        End Try

    End Sub

#End Region

    ''' <summary>
    ''' Sets context-menu entries before the menu opens, based on the focused trip's gesperrt flag.
    ''' When the flag is false, the payment, FTP, export, Fibu-export and code entries and their
    ''' separators are hidden. When it is true, each entry is shown according to the user's
    ''' permission from CheckZugriff.
    ''' </summary>
    Private Sub ContextMenuStrip2_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip2.Opening
        Try
            With GridView1
                If Not CBool(.GetRowCellValue(.FocusedRowHandle, "gesperrt")) Then
                    Cont_Bezahlt.Visible = False
                    Cont_FTP.Visible = False
                    Cont_Export.Visible = False
                    ContLine2.Visible = False
                    ContLine3.Visible = False
                    ContLinie4.Visible = False
                    Cont_FibuExport.Visible = False
                    Cont_Code.Visible = False

                Else
                    If CheckZugriff("ReiAbrech") = True Then
                        Cont_Bezahlt.Visible = True
                        ContLine2.Visible = True
                    End If
                    If CheckZugriff("ImExpReise") = True Then
                        Cont_Export.Visible = True
                    End If
                    If CheckZugriff("FTPUpload") = True Then
                        Cont_FTP.Visible = True
                    End If
                    ' The Fibu-export entry is considered only in program variant 3 with the
                    ' Kontierung permission. It is shown only while the trip's FibuExport flag is
                    ' false.
                    If gl_programmVariante = 3 Then
                        If CheckZugriff("Kontierung") Then
                            If Not CBool(.GetRowCellValue(.FocusedRowHandle, "FibuExport")) Then
                                Cont_FibuExport.Visible = True
                            Else
                                Cont_FibuExport.Visible = False
                            End If
                        End If
                    End If
                    ' The separator ContLine3 is shown when at least one of these holds: the
                    ' export permission, the FTP permission, or the Fibu-export condition from
                    ' above. Or and And do not short-circuit, so every CheckZugriff call and the
                    ' FibuExport read run each time.
                    If CheckZugriff("ImExpReise") Or CheckZugriff("FTPUpload") Or (CheckZugriff("Kontierung") And gl_programmVariante = 3 And _
                       Not CBool(.GetRowCellValue(.FocusedRowHandle, "FibuExport"))) Then
                        ContLine3.Visible = True
                    Else
                        ContLine3.Visible = False
                    End If

                    ' The code entry and its separator share one permission and are always shown
                    ' or hidden together.
                    If CheckZugriff("ReiCodeErzeugen") = True Then
                        ContLinie4.Visible = True
                        Cont_Code.Visible = True
                    Else
                        ContLinie4.Visible = False
                        Cont_Code.Visible = False
                    End If


                End If
            End With

        Catch ex As Exception
            XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try
    End Sub

    Private Sub Cont_FibuExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cont_FibuExport.Click
        KontierungReise()
    End Sub

End Class
