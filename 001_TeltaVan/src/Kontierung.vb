Imports System.Data.OleDb
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository

Public Class Kontierung

    ''' <summary>
    ''' Set to True only after an automatic posting run in KontierungFüllen and back to False after
    ''' a plain reload. The month, employee, trip and filter handlers read it to ask before
    ''' discarding the proposed accounts.
    ''' </summary>
    Private kontierungGeändert As Boolean
    Private DSKontierung As DataSet

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Stores the trip ID so that Kontierung_Load can preselect this trip's month and trip through
    ''' SetReise.
    ''' </summary>
    Public Sub New(ByVal iReiseID As Integer)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        iReiseNr = iReiseID
    End Sub

    ''' <summary>
    ''' Set to True only after KontierungSpeichern has written every row. It is reset by each reload
    ''' and by each cell edit, and btn_ok_Click uses it to skip a second save.
    ''' </summary>
    Private gespeichert As Boolean = False
    ''' <summary>
    ''' A value of 0 means no trip is preselected, and Load calls SetReise only when this is greater
    ''' than 0.
    ''' </summary>
    Private iReiseNr As Integer = 0
    Private Sub Kontierung_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try

            ' Prüfen ob neue Reisen vorhanden sind.
            Dim neueReisen() As DataRow
            neueReisen = DBDaten.DSReisen.Tables(0).Select("x_Buchungsmonat IS NULL")

            ' The payout-amount column is shown only when the setup flag is on. When the flag is
            ' off, KontierungFüllen overwrites KontAuszahlung with Betrag on every load anyway.
            Me.colKontAusz.Visible = Setup.bKontAuszahlung


            DSKontierung = New DataSet
            DSKontierung.Clear()
            DSKontierung = DBDaten.CreateDS(Daten.ConnReisen, "SELECT * FROM [automatischeKontierung]")

            gespeichert = False

            Dim dTable As DataTable = New DataTable()
            ' Month entries are formatted as "MM.yyyy". KontierungFüllen and
            ' Monat_EditValueChanged depend on this layout, because they read the month from the
            ' first two characters and the year from the last four.
            dTable = Hilfsfunktionen.SetBuchungsMonat

            Monat.Properties.Items.Clear()
            For Each dRow As DataRow In dTable.Rows
                Monat.Properties.Items.Add(Format(dRow("Monate"), "MM.yyyy"))
            Next

            Try
                Dim sLetzterMonat As String
                ' If the stored value is not one of the list entries, or the lookup throws, the
                ' empty Catch leaves the month unselected and loading continues.
                sLetzterMonat = getKonfigMandant("LetzterMonat")
                Monat.SelectedItem = sLetzterMonat
            Catch
            End Try


            'Müßte doch eigentlich in public function stehen,
            'also im daten modul auch immer einzeln aufrufbar ???
            Dim dshelper As DataSetHelper = New DataSetHelper()

            ' Builds one row per distinct Reisender from the loaded trips. The sentinel "Alle
            ' Mitarbeiter" goes first, and KontierungFüllen and btn_fibuexport_Click compare the
            ' combo text against this exact string.
            Dim dtMitarbeiter As DataTable = dshelper.SelectDistinct("DistinctMitarbeiter", DBDaten.DSReisen.Tables(0), "Reisender")
            Me.Mitarbeiter.Properties.Items.Clear()
            Me.Mitarbeiter.Properties.Items.Add("Alle Mitarbeiter")
            For Each dRow As DataRow In dtMitarbeiter.Rows
                Me.Mitarbeiter.Properties.Items.Add(dRow("Reisender"))
            Next
            Try
                ' Selecting the sentinel raises Mitarbeiter_EditValueChanged, which fills the grid
                ' only when a month is already selected.
                Me.Mitarbeiter.SelectedItem = "Alle Mitarbeiter"
            Catch
            End Try

            If iReiseNr > 0 Then
                SetReise()
            End If

        Catch ex As Exception
            XtraMessageBox.Show(Me, ex.ToString(), ex.Source)
        End Try
    End Sub

    Private Sub SetReise()
        Try

            Dim sBuchungsMonat As String
            ' Uses the first trip row with this ReiseID and formats its posting month like the
            ' combo entries. If no row matches, the (0) index throws and the error is shown.
            sBuchungsMonat = Format(DBDaten.DSReisen.Tables(0).Select("ReiseID=" & iReiseNr)(0)("x_Buchungsmonat"), "MM.yyyy")

            'Setzen des Monats 
            Monat.EditValue = sBuchungsMonat
            ' Setting the trip raises Reise_EditValueChanged, which resets the employee to all and
            ' reloads. The explicit KontierungFüllen call below then loads the grid once more.
            Reise.EditValue = iReiseNr
            KontierungFüllen()
        Catch ex As Exception
            XtraMessageBox.Show(Me, ex.ToString(), ex.Source)
        End Try

    End Sub

    ''' <summary>
    ''' Builds a filter from month, employee, trip and the booking selection, and loads the matching
    ''' closed-trip rows. With neuKontieren set, it copies the proposed accounts into the current
    ''' ones. Changes stay in memory until KontierungSpeichern writes them.
    ''' </summary>
    Private Sub KontierungFüllen(Optional ByRef neuKontieren As Boolean = False)

        Try
            ' Seeding the filter with "True" lets every following condition be appended with " AND
            ' " without checking whether it is the first one.
            Dim strwhere As String = "True"
            Dim dtmStartDate As Date
            Dim dtmEndDate As Date
            Dim sstartdate, senddate As String

            ' The month editor value is expected as "MM.yyyy", so Left 2 gives the month and Right
            ' 4 gives the year, and the date is the first of that month.
            dtmStartDate = DateSerial(Microsoft.VisualBasic.Right(Monat.EditValue, 4), Microsoft.VisualBasic.Left(Monat.EditValue, 2), 1)
            ' Date literals are written as #M/D/Y# so that the query reads them in US order,
            ' whatever the local date format is.
            sstartdate = "#" & dtmStartDate.Month & "/" & dtmStartDate.Day & "/" & dtmStartDate.Year & "#"
            ' The range end is the first day of the next month and is used exclusively. For month
            ' 12, DateAdd moves into January of the following year, so December still gets a full
            ' range.
            dtmEndDate = DateAdd(DateInterval.Month, 1, dtmStartDate)
            senddate = "#" & dtmEndDate.Month & "/" & dtmEndDate.Day & "/" & dtmEndDate.Year & "#"


            strwhere &= " AND  (Buchungsmonat >= " & sstartdate & " And Buchungsmonat < " & senddate & ") "


            If Not (Me.Mitarbeiter.Text = "Alle Mitarbeiter") Then
                ' Single quotes in the name are doubled so that a name containing an apostrophe
                ' does not end the SQL string literal early.
                strwhere &= " AND Reisender= '" & Replace(Me.Mitarbeiter.Text.ToString, "'", "''") & "' "
            End If

            ' Index 1 restricts the grid to bookings that still lack a counter account or a payout
            ' account. Any other index adds no condition.
            If AuswahlBuchungen.SelectedIndex = 1 Then
                strwhere &= " AND (Gegenkonto Is Null OR Auszahlungskonto Is Null)"
            End If

            ' Converting with toDec lets an empty trip selection skip the trip condition.
            If Hilfsfunktionen.toDec(Reise.EditValue) > 0 Then
                strwhere &= " AND ReiseID=" & Reise.EditValue
            End If


            Dim oKontierungen As DataSet = New DataSet
            ' Only rows whose trip status is 'abgeschlossen' are loaded, whatever filters were
            ' chosen above.
            oKontierungen = DBDaten.CreateDS(Daten.ConnReisen, "SELECT * FROM [automatischeKontierung] WHERE " & strwhere & " and ReiseStatus = 'abgeschlossen'")

            Dim oRow As DataRow
            If neuKontieren Then
                Dim describeResult As System.Windows.Forms.DialogResult = DialogResult.No
                For Each oRow In oKontierungen.Tables(0).Rows
                    ' With the setup flag on, an existing payout amount is kept unless both the
                    ' payout account and the amount are 0. For example, account 1200 with amount 0
                    ' keeps 0, while account 0 with amount 0 takes Betrag. With the flag off,
                    ' Betrag is always used.
                    If (Hilfsfunktionen.toDec(oRow("Auszahlungskonto")) = 0 And Hilfsfunktionen.toDec(oRow("KontAuszahlung")) = 0) Then
                        oRow("KontAuszahlung") = oRow("Betrag")
                    Else
                        If Setup.bKontAuszahlung = False Then
                            oRow("KontAuszahlung") = oRow("Betrag")
                        End If
                    End If

                    ' The proposed columns are copied as they are, so a row with a null proposal
                    ' ends up with a null current account, key or tax code.
                    oRow("Auszahlungskonto") = oRow("AuszahlungskontoNeu")
                    oRow("Gegenkonto") = oRow("GegenkontoNeu")
                    oRow("Steuerschlüssel") = oRow("SteuerschlüsselNeu")

                Next
            Else
                For Each oRow In oKontierungen.Tables(0).Rows

                    ' Without automatic posting, only a missing payout amount is filled with
                    ' Betrag, unless the setup flag is off, in which case Betrag always replaces
                    ' it.
                    If IsDBNull(oRow("KontAuszahlung")) Then
                        oRow("KontAuszahlung") = oRow("Betrag")
                    Else
                        If Setup.bKontAuszahlung = False Then
                            oRow("KontAuszahlung") = oRow("Betrag")
                        End If
                    End If


                Next
            End If

            ' The grid edits this DataTable directly, and KontierungSpeichern later reads its
            ' values back through the grid's data controller.
            Kontierungsgrid.DataSource = oKontierungen.Tables(0)
            gespeichert = False
            KontierungsGridView.FocusedRowHandle = 0
            KontierungsGridView.SelectRow(0)
            If neuKontieren Then
                kontierungGeändert = True

                ' Counts the rows that received at least one proposed value. The message appears
                ' only when that count is greater than 0.
                Dim AktuellKontiert As DataRow() = _
                    oKontierungen.Tables(0).Select("GegenkontoNeu Is Not Null OR AuszahlungskontoNeu Is Not Null OR SteuerschlüsselNeu Is Not Null")

                If AktuellKontiert.Length > 0 Then
                    XtraMessageBox.Show(Me, "Es wurden " & AktuellKontiert.Length.ToString & " Buchungen automatisch kontiert.")
                End If
            Else
                kontierungGeändert = False
            End If

        Catch ex As Exception
            XtraMessageBox.Show(Me, ex.ToString(), ex.Source)
        End Try
    End Sub

    ''' <summary>
    ''' Commits the active editor and then writes every grid row back to its source table with an
    ''' UPDATE. It returns False when the editor cannot be posted or any step throws. It returns
    ''' True after the loop, after which the receipts dataset is reloaded.
    ''' </summary>
    Private Function KontierungSpeichern() As Boolean
        gespeichert = False
        Try
            With KontierungsGridView
                Dim view As DevExpress.XtraGrid.Views.Base.ColumnView = CType(Kontierungsgrid.FocusedView, DevExpress.XtraGrid.Views.Base.ColumnView)
                ' The non-short-circuit And calls both PostEditor and UpdateCurrentRow. If either
                ' fails, nothing is saved and the function ends with its default False.
                If view.PostEditor() And view.UpdateCurrentRow() Then

                    ' ### Aenderungen in DB speichern, #####################################################################
                    Dim strTabelle As String
                    Dim intTabelleID As Integer
                    Dim ladeBalken As Ladebalken = New Ladebalken
                    ' ListSourceRowCount counts the rows of the bound table, not the visible grid
                    ' rows, so every loaded row is saved whatever sorting or filtering the view
                    ' applies.
                    ladeBalken.PB1.Properties.Maximum = .DataController.ListSourceRowCount
                    Dim iPos As Integer = 0

                    ladeBalken.Label1.Text = "Die Daten werden zugeordnet und gespeichert..."
                    ladeBalken.Show()
                    Try

                    ' DoEvents lets the progress window paint before the loop. The loop runs only
                    ' when the window's action flag is set; otherwise nothing is written and the
                    ' method still goes on to the reload and returns True.
                    System.Windows.Forms.Application.DoEvents()
                    If ladeBalken.action Then

                        Dim rowIndex As Integer


                        For rowIndex = 0 To (.DataController.ListSourceRowCount - 1)
                            strTabelle = .GetListSourceRowCellValue(rowIndex, "Tabelle").ToString()
                            intTabelleID = CInt(.GetListSourceRowCellValue(rowIndex, "TabelleID"))

                            ' Rows with TabelleID 0 have no source record and are skipped, but
                            ' they still advance the progress bar.
                            If intTabelleID.ToString() <> "" And intTabelleID <> 0 Then
                                ' Tabelle selects the target. Verpflegung and Übernachtung share
                                ' ReisenPauschalen and write different column prefixes.
                                ' Fahrtkosten matches by ReiseID, and Sachbezüge updates only rows
                                ' marked verrechnet. Any other Tabelle value writes nothing.
                                Select Case strTabelle
                                    Case "Belege"
                                        ' Account values pass through notIsNull and the amount
                                        ' through toDecDBString before they are placed into the
                                        ' SQL text.
                                        sqlExecute("UPDATE [ReisenBelege] SET Auszahlungskonto=" & notIsNull(.GetListSourceRowCellValue(rowIndex, "Auszahlungskonto").ToString()) & ", Gegenkonto=" & notIsNull(.GetListSourceRowCellValue(rowIndex, "Gegenkonto").ToString()) & ", Steuerschlüssel=" & notIsNull(.GetListSourceRowCellValue(rowIndex, "Steuerschlüssel").ToString()) & ", KontAuszahlung=" & toDecDBString(.GetListSourceRowCellValue(rowIndex, "KontAuszahlung")) & " WHERE ID=" & intTabelleID, Daten.ConnReisen)
                                    Case "Verpflegung"
                                        sqlExecute("UPDATE [ReisenPauschalen] SET VPAuszahlungskonto=" & notIsNull(.GetListSourceRowCellValue(rowIndex, "Auszahlungskonto").ToString()) & ", VPGegenkonto=" & notIsNull(.GetListSourceRowCellValue(rowIndex, "Gegenkonto").ToString()) & ", VPSteuerschlüssel=" & notIsNull(.GetListSourceRowCellValue(rowIndex, "Steuerschlüssel").ToString()) & ", VPKontAuszahlung=" & toDecDBString(.GetListSourceRowCellValue(rowIndex, "KontAuszahlung")) & " WHERE ID=" & intTabelleID, Daten.ConnReisen)
                                    Case "Übernachtung"
                                        sqlExecute("UPDATE [ReisenPauschalen] SET ÜPAuszahlungskonto=" & notIsNull(.GetListSourceRowCellValue(rowIndex, "Auszahlungskonto").ToString()) & ", ÜPGegenkonto=" & notIsNull(.GetListSourceRowCellValue(rowIndex, "Gegenkonto").ToString()) & ", ÜPSteuerschlüssel=" & notIsNull(.GetListSourceRowCellValue(rowIndex, "Steuerschlüssel").ToString()) & ", ÜPKontAuszahlung=" & toDecDBString(.GetListSourceRowCellValue(rowIndex, "KontAuszahlung")) & " WHERE ID=" & intTabelleID, Daten.ConnReisen)
                                    Case "Fahrtkosten"
                                        sqlExecute("UPDATE Reisen SET Auszahlungskonto=" & notIsNull(.GetListSourceRowCellValue(rowIndex, "Auszahlungskonto").ToString()) & ", Gegenkonto=" & notIsNull(.GetListSourceRowCellValue(rowIndex, "Gegenkonto").ToString()) & ", Steuerschlüssel=" & notIsNull(.GetListSourceRowCellValue(rowIndex, "Steuerschlüssel").ToString()) & ", KontAuszahlung=" & toDecDBString(.GetListSourceRowCellValue(rowIndex, "KontAuszahlung")) & " WHERE ReiseID=" & intTabelleID, Daten.ConnReisen)
                                    Case "Verrechnete Sachbezüge"
                                        sqlExecute("UPDATE [ReisenBeköstigung] SET Auszahlungskonto=" & notIsNull(.GetListSourceRowCellValue(rowIndex, "Auszahlungskonto").ToString()) & ", Gegenkonto=" & notIsNull(.GetListSourceRowCellValue(rowIndex, "Gegenkonto").ToString()) & ", Steuerschlüssel=" & notIsNull(.GetListSourceRowCellValue(rowIndex, "Steuerschlüssel").ToString()) & ", KontAuszahlung=" & toDecDBString(.GetListSourceRowCellValue(rowIndex, "KontAuszahlung")) & " WHERE verrechnet = true and ID=" & intTabelleID, Daten.ConnReisen)

                                End Select
                            End If

                            iPos = iPos + 1

                            ' Counting every row, skipped ones included, makes the bar reach its
                            ' Maximum at the end.
                            ladeBalken.PB1.Position = iPos
                            ladeBalken.Label1.Text = "Die Daten werden zugeordnet und gespeichert... " & "DS " & iPos & " von " & .DataController.ListSourceRowCount

                            System.Windows.Forms.Application.DoEvents()

                        Next
                    End If
                    Finally
                        ' The progress window is closed even when an UPDATE throws. The exception
                        ' then reaches the outer Catch, which shows it and returns False.
                        ladeBalken.Close()
                    End Try
                    ' Reloads the receipts dataset from the database so that other forms see the
                    ' saved accounts.
                    DBDaten.DSReisen_Belege = DBDaten.CreateDSReisen_Belege()
                    DBDaten.DSReisen_Pauschalen = DBDaten.DSReisen_Pauschalen
                    DBDaten.DSReisen = DBDaten.DSReisen
                    gespeichert = True
                    Return True
                End If
            End With
        Catch ex As Exception
            XtraMessageBox.Show(Me, ex.ToString(), ex.Source)
            Return False
        End Try
    End Function

    Private Sub Kontieren_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Kontieren.Click
        ' Automatic posting needs both a month and an employee selection, because the filter is
        ' built from both.
        If Monat.EditValue Is Nothing Or Me.Mitarbeiter.EditValue Is Nothing Then
            XtraMessageBox.Show(Me, "Bitte wählen Sie erst einen Abrechnungsmonat und einen Mitarbeiter!")
            Exit Sub
        End If
        KontierungFüllen(True)
    End Sub

    Private Sub AuswahlBuchungen_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles AuswahlBuchungen.SelectedIndexChanged
        Try

            If Monat.EditValue Is Nothing Or Me.Mitarbeiter.EditValue Is Nothing Then
                XtraMessageBox.Show(Me, "Bitte wählen Sie erst einen Abrechnungsmonat und einen Mitarbeiter!")
                Exit Sub
            End If

            ' The discard prompt depends only on pending automatic postings. A No answer keeps the
            ' current grid and filter result.
            If kontierungGeändert Then
                If XtraMessageBox.Show(Me, "Wenn Sie weitermachen, werden die Änderungen verworfen." & vbCrLf & "Verwerfen?", "Aktion bestätigen", System.Windows.Forms.MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.No Then
                    Exit Sub
                End If
            End If

            KontierungFüllen()
        Catch ex As Exception
            XtraMessageBox.Show(Me, ex.ToString(), ex.Source)
        End Try
    End Sub

    Private Sub btn_kontdatenbearbeiten_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_kontdatenbearbeiten.Click
        Try
            Dim Kontierungsdaten As Kontierungsdaten
            Kontierungsdaten = New Kontierungsdaten
            ' The account data editor is modal. Re-posting is offered only after OK and only when
            ' both month and employee are set, and the form is disposed in either case.
            If Kontierungsdaten.ShowDialog = Windows.Forms.DialogResult.OK Then
                If Not Monat.EditValue Is Nothing And Not Me.Mitarbeiter.EditValue Is Nothing Then
                    If XtraMessageBox.Show(Me, "Soll jetzt neu kontiert werden?", "Aktion bestätigen", System.Windows.Forms.MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.Yes Then
                        KontierungFüllen(True)
                    End If
                End If
            End If
            Kontierungsdaten.Dispose()
        Catch ex As Exception
            XtraMessageBox.Show(Me, ex.ToString(), ex.Source)
        End Try
    End Sub


    Private Sub btn_ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ok.Click
        Try
            ' Saves on OK only when there is unsaved data in the grid. If saving fails, the form
            ' stays open so that the edits are not lost.
            If gespeichert = False AndAlso KontierungsGridView.RowCount > 0 Then
                If KontierungSpeichern() = False Then Exit Sub
            End If

            ' Setting the opacity to 0 hides the form at once, before it closes.
            Me.Opacity = 0
            Me.DialogResult = DialogResult.OK
            Me.Close()
        Catch ex As Exception
            XtraMessageBox.Show(Me, ex.ToString(), ex.Source)
        End Try
    End Sub

    Private Sub KontierungsGridView_CellValueChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles KontierungsGridView.CellValueChanged
        ' Only the save flag is reset here. kontierungGeändert is left unchanged, so the discard
        ' prompts in the filter handlers react only to automatic posting.
        gespeichert = False
    End Sub

    Private Sub btn_cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_cancel.Click
        Me.Opacity = 0
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub


    Private Sub btn_fibuexport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_fibuexport.Click
        ' Export always saves first, even if nothing changed, and opens only when the save
        ' succeeds. It passes the trip with the employee text, or only the employee, or nothing,
        ' depending on the filters.
        If KontierungSpeichern() = True Then
            Dim strQuery As String = ""
            If Not Me.Mitarbeiter.Text = "Alle Mitarbeiter" And Me.Mitarbeiter.Text <> "" Then
                strQuery = Me.Mitarbeiter.Text
            End If

            Dim Export As FibuExport
            If Hilfsfunktionen.toDec(Reise.EditValue) > 0 Then
                Export = New FibuExport(strQuery, CInt(Reise.EditValue))
            ElseIf strQuery <> "" Then
                Export = New FibuExport(Me.Mitarbeiter.Text)
            Else
                Export = New FibuExport()
            End If
            Export.Show()
        End If
    End Sub

    Private Sub Mitarbeiter_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Mitarbeiter.EditValueChanged
        Try
            ' An employee change without a month has nothing to filter on, so no reload happens.
            If Monat.EditValue Is Nothing Then Exit Sub
            If kontierungGeändert Then
                If XtraMessageBox.Show(Me, "Wenn Sie weitermachen, werden die Änderungen verworfen." & vbCrLf & "Verwerfen?", "Aktion bestätigen", System.Windows.Forms.MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.No Then
                    Exit Sub
                End If
            End If

            KontierungFüllen()

        Catch ex As Exception
            XtraMessageBox.Show(Me, ex.ToString(), ex.Source)
        End Try
    End Sub

    Private Sub Monat_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Monat.EditValueChanged
        Try
            ' The month is stored in the mandant settings and the settings are updated before the
            ' employee check, so the choice persists even when no reload follows.
            setKonfigMandant("LetzterKontMonat", Monat.EditValue)
            Update_DSEinstellungen(True)

            Dim dtmStartDate As Date
            Dim dtmEndDate As Date
            Dim sstartdate, senddate, strwhere As String

            ' Without an employee selection, neither the trip list nor the grid is rebuilt.
            If Mitarbeiter.EditValue Is Nothing Then Exit Sub

            If kontierungGeändert Then
                If XtraMessageBox.Show(Me, "Wenn Sie weitermachen, werden die Änderungen verworfen." & vbCrLf & "Verwerfen?", "Aktion bestätigen", System.Windows.Forms.MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.No Then
                    Exit Sub
                End If
            End If

            Try
                Dim resds As DataSet = New DataSet
                dtmStartDate = DateSerial(Microsoft.VisualBasic.Right(Monat.EditValue, 4), Microsoft.VisualBasic.Left(Monat.EditValue, 2), 1)
                sstartdate = "#" & dtmStartDate.Month & "/" & dtmStartDate.Day & "/" & dtmStartDate.Year & "#"
                dtmEndDate = DateAdd(DateInterval.Month, 1, dtmStartDate)
                senddate = "#" & dtmEndDate.Month & "/" & dtmEndDate.Day & "/" & dtmEndDate.Year & "#"
                ' The same first-of-month to first-of-next-month window is applied to the trip's
                ' x_Buchungsmonat column.
                strwhere = " AND  (x_Buchungsmonat >= " & sstartdate & " And x_Buchungsmonat < " & senddate & ") "

                ' The trip lookup offers only closed trips that are not yet exported to Fibu,
                ' sorted by traveller. Anz joins the start and end dates with '|' for display.
                resds = CreateDS(ConnReisen, "Select *,(cstr(Reisen.BeginnDatum) + '|' + cstr(Reisen.Endedatum)) AS Anz from  Reisen where FibuExport=False AND x_status = 'abgeschlossen' " & strwhere & " Order by Reisender")

                Reise.Properties.DataSource = resds.Tables(0)
            Catch ex As Exception
                XtraMessageBox.Show(Me, ex.ToString(), ex.Source)
            End Try
            KontierungFüllen()

        Catch ex As Exception
            XtraMessageBox.Show(Me, ex.ToString(), ex.Source)
        End Try
    End Sub
    Private Sub Monat_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles Monat.ButtonClick
        ' Button 1 resets the month to today's month. A current value whose month part is 99, 13
        ' or 14 becomes "99." with the current year instead. When the value actually changes,
        ' Monat_EditValueChanged also runs before the reload below.
        If e.Button.Index = 1 Then
            Try

                If Val(Microsoft.VisualBasic.Left(Monat.EditValue, 2)) = 99 Or Val(Microsoft.VisualBasic.Left(Monat.EditValue, 2)) = 13 Or Val(Microsoft.VisualBasic.Left(Monat.EditValue, 2)) = 14 Then
                    Monat.Text = "99." & Year(Today)
                Else
                    Monat.EditValue = Format(Today, "MM.yyyy")
                End If
                If Me.Mitarbeiter.EditValue Is Nothing Then Exit Sub
                If kontierungGeändert Then
                    If XtraMessageBox.Show(Me, "Wenn Sie weitermachen, werden die Änderungen verworfen." & vbCrLf & "Verwerfen?", "Aktion bestätigen", System.Windows.Forms.MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.No Then
                        Exit Sub
                    End If
                End If

                KontierungFüllen()

            Catch ex As Exception
                XtraMessageBox.Show(Me, ex.ToString(), ex.Source)
            End Try
        End If
    End Sub

    Private Sub Reise_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles Reise.ButtonClick
        If e.Button.Index = 1 Then
            ' Clearing the trip raises Reise_EditValueChanged, which reloads the grid when a month
            ' is set.
            Reise.EditValue = Nothing

        End If
    End Sub

    Private Sub Reise_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Reise.EditValueChanged
        Try

            If Monat.EditValue Is Nothing Then Exit Sub
            ' The employee is reset to all before the discard prompt, so the reset stays even if
            ' the user answers No. Setting the text can also raise Mitarbeiter_EditValueChanged.
            Mitarbeiter.Text = "Alle Mitarbeiter"


            If kontierungGeändert Then
                If XtraMessageBox.Show(Me, "Wenn Sie weitermachen, werden die Änderungen verworfen." & vbCrLf & "Verwerfen?", "Aktion bestätigen", System.Windows.Forms.MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.No Then
                    Exit Sub
                End If
            End If
            KontierungFüllen()
        Catch ex As Exception
            XtraMessageBox.Show(Me, ex.ToString(), ex.Source)
        End Try
    End Sub
End Class
