' Opens a travel request in this form, either as a new blank request when ReiseID is 0 or from the
' matching row of DBDaten.DSAntrag. Reisen_Load builds the employee lookup with vehicle data, then
' calls InitData, which calls ReiseFüllen for an existing request. ReiseFüllen copies the row into
' the editors, then shows or hides toolbar items and enables the GC1 to GC6 controls according to
' the Status text. The methods share ExistRow, DSOpen, _antragDruck and _rindex. Ctrl+Alt+F12
' resets the status and saves through ReiseSpeichern.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars
Imports System.Data.OleDb
Imports System.IO

Partial Public Class ReiseAntrag
    Inherits DevExpress.XtraEditors.XtraForm

#Region "globale Variable"
#End Region

    Sub ReiseAntrag_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' KeyData holds the key code plus the modifier flags, so this matches only exactly
        ' Ctrl+Alt+F12; adding Shift, for example, does not match.
        If e.KeyData = Keys.Control + Keys.Alt + Keys.F12 Then
            If (XtraMessageBox.Show(Me, "Möchten Sie den Status des Antrages auf 'angelegt' zurücksetzen?", "Status zurücksetzen?", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes) Then
                ' The reset clears only the requested and approved names and dates; NameAngelegt
                ' and DatumAngelegt keep their values.
                Status.Text = "angelegt"
                NameBeantragt.Text = ""
                DatumBeantragt.Text = ""
                NameGenehmigt.Text = ""
                DatumGenehmigt.Text = ""
                ' The main list is refilled only when ReiseSpeichern returns True, so a failed
                ' save leaves it as it was.
                If Me.ReiseSpeichern Then MainForm.ReisenFüllen()
            End If
        End If
    End Sub

#Region "globale Variablen"
#End Region

    Private Sub Reisen_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Try
                ' The icon has its own empty Catch, so a missing or unreadable icon file never
                ' stops the rest of the load.
                If File.Exists(Setup.ProgIcon) Then
                    Dim lProgIcon As New Drawing.Icon(Setup.ProgIcon)
                    Me.Icon = lProgIcon
                End If
            Catch

            End Try


            If ReiseID = 0 Then ' Neuanlage
                BarLarge_save.Visibility = BarItemVisibility.Always 'Speichern anzeigen
                Reisender.Enabled = True
                ' NewRow only creates a detached row with the table's columns; nothing is added to
                ' DSAntrag here. DSOpen is True only on this path and False for an existing
                ' request.
                ExistRow = DBDaten.DSAntrag.Tables(0).NewRow()
                DSOpen = True
                Status.Text = "angelegt"
                NameAngelegt.Text = UserLog.UserName.ToString
                DatumAngelegt.Text = Date.Now.ToString
                BarLarge_abschließen.Visibility = BarItemVisibility.Always
            Else
                BarLarge_save.Visibility = BarItemVisibility.Always 'Speichern anzeigen
                Reisender.Enabled = False
                Dim r() As DataRow
                ' ReiseID is numeric, so it goes into the filter unquoted. When no row matches,
                ' the form is made invisible, its result is set to Cancel so the caller sees a
                ' cancelled dialog, and it closes before any control is filled.
                r = DBDaten.DSAntrag.Tables(0).Select("ReiseID = " & ReiseID)
                If r.Length = 0 Then
                    XtraMessageBox.Show("Dieser Reiseantrag kann nicht angezeigt werden, da ich keine Daten gefunden haben!")
                    Me.Opacity = 0
                    Me.DialogResult = Windows.Forms.DialogResult.Cancel
                    Me.Close()
                    Exit Sub
                End If
                Dim rm() As DataRow
                ' Single quotes in the name are doubled for the filter expression; for example
                ' O'Neil becomes Name = 'O''Neil'. A traveller with no employee record cancels the
                ' form the same way as a missing request.
                rm = DBDaten.DSMitarbeiter.Tables(0).Select("Name = '" & r(0).Item("Reisender").ToString.Replace("'", "''") & "'")
                If rm.Length = 0 Then
                    XtraMessageBox.Show("Der Mitarbeiter konnte nicht gefunden werden. Wahrscheinlich ist diese Reise importiert worden." & vbNewLine & _
                                        "Bitte legen Sie den Mitarbeiter erst in den Stammdaten an!")
                    Me.Opacity = 0
                    Me.DialogResult = Windows.Forms.DialogResult.Cancel
                    Me.Close()
                    Exit Sub
                End If

                ExistRow = r(0)
                ' CDate fails on an empty BeginnDatum or EndeDatum; the outer Catch then shows the
                ' exception and the remaining setup is skipped.
                Me.Text = "Aktueller Reiseantrag von: " & ExistRow.Item("Reisender").ToString & _
                          " - vom " & CDate(ExistRow.Item("BeginnDatum")).ToShortDateString & " bis " & CDate(ExistRow.Item("EndeDatum")).ToShortDateString
                DSOpen = False
            End If

            Dim Mdt As New DataTable
            ' Only active employees are loaded, sorted by Name. Fahrzeug and Nutzung are extra
            ' columns that are filled below and are not stored in DSMitarbeiter.
            Mdt = DBDaten.CreateDT("aktiv = true", "Name", DBDaten.DSMitarbeiter)
            Mdt.Columns.Add("Fahrzeug")
            Mdt.Columns.Add("Nutzung")
            If ReiseID = 0 Then
                For Each m As DataRow In Mdt.Rows
                    ' For a new request, only employees whose name is listed in UserLog.Owner, or who
                    ' are UserLog.Reisender, stay selectable.
                    If Array.IndexOf(Split(UserLog.Owner.ToString, ", "), m("Name").ToString) < 0 AndAlso m("Name").ToString <> UserLog.Reisender.ToString Then
                        m.Delete()
                    End If
                Next
            End If

            ' Each employee gets the plate and usage type of the vehicle whose ID equals their
            ' FahrzeugID. The inner empty Catch absorbs a failure on one row, so that row keeps
            ' empty Fahrzeug and Nutzung and the loop continues.
            For Each m As DataRow In Mdt.Rows
                Try
                    Try
                        Dim fa() As DataRow = DBDaten.DSFahrzeuge.Tables(0).Select("ID = " & m("FahrzeugID"))
                        If fa.Length > 0 Then
                            ' Only the first matching vehicle is used if several rows share the
                            ' ID.
                            m("Fahrzeug") = fa(0).Item("Kennzeichen")
                            m("Nutzung") = fa(0).Item("Nutzungsart")
                        End If
                    Catch

                    End Try
                Catch ex As Exception
                    XtraMessageBox.Show(Me, ex.ToString, ex.Source)
                End Try

            Next
            ' The lookup is bound before InitData runs, so the Reisender value set in ReiseFüllen
            ' is matched against this table.
            Reisender.Properties.DataSource = Mdt
            Try
                ' A new request preselects the user's own Reisender entry. Any failure here is
                ' ignored, leaving the field empty.
                If ReiseID = 0 Then Me.Reisender.EditValue = UserLog.Reisender.ToString
            Catch ex As Exception

            End Try
            InitData()
        Catch ex As Exception
            XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try
    End Sub

    Sub InitData()
        Try
            If ReiseID = 0 Then
                'Blank
            Else
                ReiseFüllen()
            End If
        Catch ex As Exception
            ' Errors from filling are reported through DBDaten.Alert with the form name, not
            ' through a message box as elsewhere in this form.
            DBDaten.Alert(ex.ToString, "Formular: " & Me.Name.ToString)
        End Try
    End Sub

    Private Sub ReiseFüllen()
        Try
            ' _antragDruck starts as False on every fill. Only the "beantragt/Druck" status
            ' without the ReiGenehmigen right sets it to True.
            _antragDruck = False
            Reisender.EditValue = ExistRow.Item("Reisender").ToString
            Startort.Text = ExistRow.Item("Startort").ToString
            Zielort.Text = ExistRow.Item("Zielort").ToString
            ' Art is kept both in the editor and in _rindex. CInt fails on a null Art, which jumps
            ' to the Catch and leaves all later fields unfilled.
            ReiseArt.EditValue = CInt(ExistRow.Item("Art"))
            _rindex = CInt(ExistRow.Item("Art"))
            Zweck.Text = ExistRow.Item("Zweck").ToString
            BeginnDatum.EditValue = CDate(ExistRow.Item("BeginnDatum"))
            ' The stored time is formatted as a short time and parsed back, which drops the
            ' seconds; for example 08:30:45 comes back as 08:30.
            BeginnUhrzeit.Time = CDate(FormatDateTime(GetTime(ExistRow.Item("BeginnUhrzeit")), DateFormat.ShortTime))
            EndeDatum.EditValue = CDate(ExistRow.Item("EndeDatum"))
            EndeUhrzeit.Time = CDate(FormatDateTime(GetTime(ExistRow.Item("EndeUhrzeit")), DateFormat.ShortTime))

            ' Formatting to two decimals and parsing back rounds each amount; for example 12.3456
            ' becomes 12.35. Both steps use the current culture, so its group and decimal
            ' separators round-trip.
            Verpflegung.EditValue = CDbl(FormatNumber(ExistRow.Item("Verpflegung"), 2))
            Übernachtung.EditValue = CDbl(FormatNumber(ExistRow.Item("Übernachtung"), 2))
            Belege.EditValue = CDbl(FormatNumber(ExistRow.Item("Belege"), 2))
            Fahrtkosten.EditValue = CDbl(FormatNumber(ExistRow.Item("Fahrtkosten"), 2))
            Kosten.EditValue = CDbl(FormatNumber(ExistRow.Item("Kosten"), 2))

            ' Status is taken from the row only when _saveonclose is True; otherwise the Status
            ' editor keeps its current text.
            If _saveonclose Then Status.EditValue = ExistRow.Item("Status").ToString
            Bezeichnung.EditValue = ExistRow.Item("Bezeichnung").ToString
            Kommentar.EditValue = ExistRow.Item("Kommentar").ToString
            NameAngelegt.EditValue = ExistRow.Item("NameAngelegt").ToString
            DatumAngelegt.EditValue = ExistRow.Item("DatumAngelegt").ToString
            NameBeantragt.EditValue = ExistRow.Item("NameBeantragt").ToString
            DatumBeantragt.EditValue = ExistRow.Item("DatumBeantragt").ToString

            NameGenehmigt.EditValue = ExistRow.Item("NameGenehmigt").ToString
            DatumGenehmigt.EditValue = ExistRow.Item("DatumGenehmigt").ToString

            ' This is the default label; only the "genehmigt" and "abgelehnt" cases replace it.
            Lab_genehmigt.Text = "genehmigt/abgelehnt"


            ' Save and preview are first made visible, and individual cases below may hide them.
            ' An empty or unknown status matches no case, so the other items keep their previous
            ' state.
            bbiSave.Visibility = BarItemVisibility.Always
            BarLarge_Vorschau.Visibility = BarItemVisibility.Always
            If Not Status.Text.ToString = "" Then
                Dim s As String = Status.Text.ToString
                Select Case s
                    ' "angelegt" is the only status that enables GC1 to GC5 and shows
                    ' BarLarge_abschließen.
                    Case "angelegt"
                        BarLarge_AntragMail.Visibility = BarItemVisibility.Never
                        BarLarge_AntragDruck.Visibility = BarItemVisibility.Always
                        BarLarge_genehmigen.Visibility = BarItemVisibility.Never

                        BarLarge_reiseerstellen.Visibility = BarItemVisibility.Never
                        BarLarge_zurück.Visibility = BarItemVisibility.Never
                        BarLarge_abschließen.Visibility = BarItemVisibility.Always

                        GC1.Enabled = True
                        GC2.Enabled = True
                        GC3.Enabled = True
                        GC4.Enabled = True
                        GC5.Enabled = True
                        GC6.Enabled = False
                    Case "beantragt"

                        BarLarge_AntragMail.Visibility = BarItemVisibility.Always
                        BarLarge_AntragDruck.Visibility = BarItemVisibility.Always

                        BarLarge_genehmigen.Visibility = BarItemVisibility.Never
                        BarLarge_reiseerstellen.Visibility = BarItemVisibility.Never
                        BarLarge_zurück.Visibility = BarItemVisibility.Always
                        BarLarge_abschließen.Visibility = BarItemVisibility.Never

                        GC1.Enabled = False
                        GC2.Enabled = False
                        GC3.Enabled = False
                        GC4.Enabled = False
                        GC5.Enabled = False
                        GC6.Enabled = False
                    ' In this state, approval is offered only to users with the ReiGenehmigen
                    ' right, who also get GC6 enabled.
                    Case "beantragt/Mail"
                        BarLarge_AntragMail.Visibility = BarItemVisibility.Never
                        BarLarge_AntragDruck.Visibility = BarItemVisibility.Never
                        BarLarge_reiseerstellen.Visibility = BarItemVisibility.Never
                        BarLarge_zurück.Visibility = BarItemVisibility.Always
                        BarLarge_abschließen.Visibility = BarItemVisibility.Never

                        GC1.Enabled = False
                        GC2.Enabled = False
                        GC3.Enabled = False
                        GC4.Enabled = False
                        GC5.Enabled = False
                        GC6.Enabled = False
                        If DBDaten.CheckZugriff("ReiGenehmigen") Then
                            BarLarge_genehmigen.Visibility = BarItemVisibility.Always
                            GC6.Enabled = True
                        Else
                            GC6.Enabled = False
                        End If
                    ' "beantragt/Druck" never shows approval. Users with ReiGenehmigen get GC6.
                    ' For everyone else _antragDruck is set to True.
                    Case "beantragt/Druck"

                        BarLarge_AntragMail.Visibility = BarItemVisibility.Never
                        BarLarge_AntragDruck.Visibility = BarItemVisibility.Never
                        BarLarge_genehmigen.Visibility = BarItemVisibility.Never
                        BarLarge_reiseerstellen.Visibility = BarItemVisibility.Always
                        BarLarge_zurück.Visibility = BarItemVisibility.Always
                        BarLarge_abschließen.Visibility = BarItemVisibility.Never


                        GC1.Enabled = False
                        GC2.Enabled = False
                        GC3.Enabled = False
                        GC4.Enabled = False
                        GC5.Enabled = False
                        GC6.Enabled = False
                        If DBDaten.CheckZugriff("ReiGenehmigen") Then
                            GC6.Enabled = True
                            _antragDruck = False
                        Else
                            GC6.Enabled = False
                            _antragDruck = True
                        End If
                    ' After approval, only ReiGenehmigen holders keep the save button and GC6; all
                    ' other fields stay locked.
                    Case "genehmigt"
                        BarLarge_AntragMail.Visibility = BarItemVisibility.Never
                        BarLarge_AntragDruck.Visibility = BarItemVisibility.Never
                        BarLarge_genehmigen.Visibility = BarItemVisibility.Never
                        BarLarge_reiseerstellen.Visibility = BarItemVisibility.Always
                        BarLarge_zurück.Visibility = BarItemVisibility.Never
                        BarLarge_abschließen.Visibility = BarItemVisibility.Never


                        GC1.Enabled = False
                        GC2.Enabled = False
                        GC3.Enabled = False
                        GC4.Enabled = False
                        GC5.Enabled = False
                        If DBDaten.CheckZugriff("ReiGenehmigen") Then
                            bbiSave.Visibility = BarItemVisibility.Always
                            GC6.Enabled = True
                        Else
                            bbiSave.Visibility = BarItemVisibility.Never
                            GC6.Enabled = False
                        End If
                        Lab_genehmigt.Text = "genehmigt"
                    ' A rejected request also hides the preview from users without ReiGenehmigen,
                    ' which "genehmigt" does not.
                    Case "abgelehnt"
                        BarLarge_AntragMail.Visibility = BarItemVisibility.Never
                        BarLarge_AntragDruck.Visibility = BarItemVisibility.Never

                        BarLarge_genehmigen.Visibility = BarItemVisibility.Never
                        BarLarge_reiseerstellen.Visibility = BarItemVisibility.Never
                        BarLarge_zurück.Visibility = BarItemVisibility.Never
                        BarLarge_abschließen.Visibility = BarItemVisibility.Never

                        GC1.Enabled = False
                        GC2.Enabled = False
                        GC3.Enabled = False
                        GC4.Enabled = False
                        GC5.Enabled = False
                        If DBDaten.CheckZugriff("ReiGenehmigen") Then
                            bbiSave.Visibility = BarItemVisibility.Always
                            BarLarge_Vorschau.Visibility = BarItemVisibility.Always
                            GC6.Enabled = True

                        Else
                            bbiSave.Visibility = BarItemVisibility.Never
                            BarLarge_Vorschau.Visibility = BarItemVisibility.Never
                            GC6.Enabled = False

                        End If
                        Lab_genehmigt.Text = "abgelehnt"
                    ' "erstellt" is final: every group is disabled, and save, preview and delete
                    ' are all hidden. This is the only case that changes bbiDelete.
                    Case "erstellt"
                        BarLarge_AntragMail.Visibility = BarItemVisibility.Never
                        BarLarge_AntragDruck.Visibility = BarItemVisibility.Never
                        BarLarge_genehmigen.Visibility = BarItemVisibility.Never
                        BarLarge_reiseerstellen.Visibility = BarItemVisibility.Never
                        BarLarge_zurück.Visibility = BarItemVisibility.Never
                        BarLarge_abschließen.Visibility = BarItemVisibility.Never


                        GC1.Enabled = False
                        GC2.Enabled = False
                        GC3.Enabled = False
                        GC4.Enabled = False
                        GC5.Enabled = False
                        GC6.Enabled = False

                        bbiSave.Visibility = BarItemVisibility.Never
                        BarLarge_Vorschau.Visibility = BarItemVisibility.Never
                        bbiDelete.Visibility = BarItemVisibility.Never
                End Select
            End If
            ' A ReiseArt value of 4 locks EndeDatum; any other value unlocks it.
            If ReiseArt.EditValue = 4 Then
                EndeDatum.Enabled = False
            Else
                EndeDatum.Enabled = True
            End If
            ' AnzeigeAktualisieren runs last, after all values and states above have been set.
            AnzeigeAktualisieren()
        Catch ex As Exception
            XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try

    End Sub

End Class
