' Collects a trip request from the form into the shared row ExistRow and saves it. When ReiseID is
' still 0, the row becomes a new record whose ID is one above the database maximum, and it is
' added to DSAntrag's first table before Update_DSAntrag writes it out. The four cost editors each
' cache a currency-formatted value and call SetGesamt, so Kosten follows the latest edit of any of
' them. Saving, cancelling and printing all refresh MainForm's list through ReisenFüllen and close
' the form with DialogResult.OK.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars


Partial Public Class ReiseAntrag
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Returns True only when the row was written and persisted. On False the message has already
    ''' been shown, and callers keep the form open.
    ''' </summary>
    Private Function ReiseSpeichern() As Boolean
        Try
            ' These six are the mandatory fields. Nothing is written to ExistRow until all of them
            ' are filled, so an incomplete form leaves the row untouched.
            If Reisender.EditValue Is Nothing Or BeginnDatum.Text = "" Or EndeDatum.Text = "" Or Startort.Text = "" Or Zielort.Text = "" Or Zweck.Text = "" Then
                XtraMessageBox.Show("Bitte füllen Sie zuerst alle fett markierten Felder aus.")
                Return False
            End If

            ExistRow("Reisender") = Reisender.EditValue.ToString

            ' The person type is stored as a code: 1 when the Arbeitnehmer box is checked,
            ' otherwise 2. Reisender_EditValueChanged sets this box from the employee table.
            If Me.CheckArbeitnehmer.Checked = True Then
                ExistRow("ReisenderArt") = 1
            Else
                ExistRow("ReisenderArt") = 2
            End If

            ExistRow("Startort") = Me.Startort.Text.ToString
            ExistRow("Zielort") = Me.Zielort.Text.ToString

            ExistRow("Art") = CInt(Me.ReiseArt.EditValue)
            ExistRow("Zweck") = Zweck.Text.ToString

            ' Dates are stored as short date strings and times as integers from SetTime, so the
            ' date and time of day live in separate columns.
            ExistRow("BeginnDatum") = CDate(BeginnDatum.EditValue).ToShortDateString
            ExistRow("BeginnUhrzeit") = CInt((SetTime(BeginnUhrzeit.Text)))

            ExistRow("EndeDatum") = CDate(EndeDatum.EditValue).ToShortDateString
            ExistRow("EndeUhrzeit") = CInt((SetTime(EndeUhrzeit.Text)))

            ' FormatNumber rounds to two decimals before the value is converted back to Double.
            ' For example, 12.345 is stored as 12.35 (or 12.34, depending on rounding).
            ExistRow("Verpflegung") = CDbl(FormatNumber(Verpflegung.EditValue, 2))
            ExistRow("Übernachtung") = CDbl(FormatNumber(Übernachtung.EditValue, 2))
            ExistRow("Belege") = CDbl(FormatNumber(Belege.EditValue, 2))
            ExistRow("Fahrtkosten") = CDbl(FormatNumber(Fahrtkosten.EditValue, 2))
            ExistRow("Kosten") = CDbl(FormatNumber(Kosten.EditValue, 2))
            ExistRow("Status") = Status.Text.ToString
            ExistRow("Bezeichnung") = Bezeichnung.Text.ToString
            ExistRow("Kommentar") = Kommentar.Text.ToString

            ExistRow("NameAngelegt") = NameAngelegt.Text.ToString
            ' An empty date text is stored as DBNull rather than parsed, because CDate would throw
            ' on "". The same rule applies to the Beantragt and Genehmigt dates below.
            If Not DatumAngelegt.Text.ToString = "" Then
                ExistRow("DatumAngelegt") = CDate(DatumAngelegt.Text.ToString)
            Else
                ExistRow("DatumAngelegt") = DBNull.Value
            End If

            ExistRow("NameBeantragt") = NameBeantragt.Text.ToString
            If Not DatumBeantragt.Text.ToString = "" Then
                ExistRow("DatumBeantragt") = CDate(DatumBeantragt.Text.ToString)
            Else
                ExistRow("DatumBeantragt") = DBNull.Value
            End If

            ExistRow("NameGenehmigt") = NameGenehmigt.Text.ToString
            If Not DatumGenehmigt.Text.ToString = "" Then
                ExistRow("DatumGenehmigt") = CDate(DatumGenehmigt.Text.ToString)
            Else
                ExistRow("DatumGenehmigt") = DBNull.Value
            End If

            ' ReiseID 0 marks a request that is not yet in the table. It gets the next ID, for
            ' example 18 when the current maximum is 17, plus a GUID, the creator and a timestamp,
            ' and is added to the table exactly once. Later saves only update the row in place.
            If CDbl(ReiseID) = 0 Then
                ExistRow("ReiseID") = Me.GetMaxReiseIDAntrag + 1
                ExistRow("x_guid") = MakeGuid()
                ExistRow("x_ersteller") = UserLog.UserName.ToString
                ExistRow("x_antragdatum") = System.DateTime.Now
                ' ReiseID is updated immediately, so a second save in the same session, such as
                ' the one after printing, takes the update path instead of adding the row again.
                ReiseID = CInt(ExistRow("ReiseID"))

                DSAntrag.Tables(0).Rows.Add(ExistRow)
            End If

            ' Update_DSAntrag persists the change, and Reisen_Load then reloads the form from the
            ' saved data.
            Update_DSAntrag(True)

            Me.Reisen_Load(Me, EventArgs.Empty)
            DSOpen = False

            Return True
        Catch ex As Exception
            XtraMessageBox.Show(Me, ex.ToString, ex.Source)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Returns the highest ReiseID in the ReiseAntrag table. The result is 0 when the query yields
    ''' no row or when the local DSAntrag table is still empty.
    ''' </summary>
    Public Function GetMaxReiseIDAntrag() As Integer
        Try
            ' variables 
            Dim mdacConn As New OleDb.OleDbConnection(ConnReisen)
            Dim mdacAdap As OleDb.OleDbDataAdapter = New OleDb.OleDbDataAdapter("SELECT max(ReiseID) as MaxReiseID FROM ReiseAntrag", mdacConn)
            Dim myDS As New DataSet

            ' Clear the DataSet. 
            myDS.Clear()
            ' The result is filled into a table named "ReiseID", which is the only table in myDS,
            ' so it is read back as Tables(0).
            myDS.Tables.Add("ReiseID")
            myDS.EnforceConstraints = False
            ' The connection is opened explicitly and closed in the Finally block, so it is
            ' released even if Fill throws.
            mdacConn.Open()

            ' Fill the DataSet. 
            Try
                mdacAdap.Fill(myDS, "ReiseID")
            Finally
                mdacConn.Close()
            End Try

            If myDS.Tables(0).Rows.Count > 0 Then
                ' The database maximum is used only while DSAntrag's first table already holds
                ' rows. Otherwise numbering restarts at 0, and the caller adds 1.
                If DSAntrag.Tables(0).Rows.Count > 0 Then
                    Return CInt(myDS.Tables(0).Rows(0).Item("MaxReiseID"))
                Else
                    Return 0
                End If
            Else
                Return 0
            End If

        Catch odbex As DBConcurrencyException
            ' After either message the function ends without a Return, so it yields Integer's
            ' default 0.
            XtraMessageBox.Show("Die Daten wurden zwischenzeitlich von einem anderen Benutzer im Netzwerk geändert! Ich frische die Daten jetzt auf. Überprüfen Sie die aktuellen Daten und entscheiden Sie dann, ob die Aktion erneut ausgeführt werden soll.", "Zeitgleicher Datenbankzugriff")
        Catch ex As Exception
            XtraMessageBox.Show(ex.ToString, ex.Source)
        End Try
    End Function

    ''' <summary>
    ''' Keeps the begin date from being later than the end date and never past LizenzAblaufDatum.
    ''' The end date is kept from being earlier than the begin date.
    ''' </summary>
    Private Sub AnzeigeAktualisieren()
        Try

            ' This branch applies when the days differ. For example, begin 3rd and end 5th give
            ' Beginn a maximum of the 5th (or the licence expiry if that is earlier) and Ende a
            ' minimum of the 3rd.
            If Not CDate(BeginnDatum.EditValue).ToShortDateString = CDate(EndeDatum.EditValue).ToShortDateString And Not IsDBNull(CDate(BeginnDatum.EditValue).ToShortDateString) And Not IsDBNull(CDate(EndeDatum.EditValue).ToShortDateString) Then
                If CDate(CDate(EndeDatum.EditValue).ToShortDateString) < LizenzAblaufDatum Then
                    BeginnDatum.Properties.MaxValue = CDate(CDate(EndeDatum.EditValue).ToShortDateString)
                Else
                    BeginnDatum.Properties.MaxValue = LizenzAblaufDatum
                End If
                EndeDatum.Properties.MinValue = CDate(CDate(BeginnDatum.EditValue).ToShortDateString)
            Else
                ' When both dates fall on the same day, the limits are reset: Beginn is capped
                ' only by the licence expiry, and Ende's minimum becomes DateTime's default, so it
                ' is effectively unbounded.
                BeginnDatum.Properties.MaxValue = LizenzAblaufDatum
                EndeDatum.Properties.MinValue = New DateTime
            End If

        Catch ex As Exception
            XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try
    End Sub

    Private Sub BarLarge_cancel_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)
        CancelWindow()
    End Sub

    ''' <summary>
    ''' Closes without saving but still refreshes MainForm's list and returns OK, the same result a
    ''' successful save gives. Opacity 0 hides the form before Close runs.
    ''' </summary>
    Private Sub CancelWindow()
        Try
            MainForm.ReisenFüllen()
            Me.Opacity = 0.0
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        Catch ex As Exception
            XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try
    End Sub

    Private Sub Reisender_EditValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Reisender.EditValueChanged
        Try
            ' Looks up the selected name in DSMitarbeiter and sets the two mutually exclusive
            ' person-type boxes. Single quotes are doubled so that a name containing an apostrophe
            ' does not break the Select filter. If several rows match, the last one wins. If none
            ' matches, the boxes keep their state.
            If Reisender.EditValue <> "" Then
                Dim dr As DataRow
                For Each dr In DSMitarbeiter.Tables(0).Select("Name = '" & Replace(Convert.ToString(Reisender.EditValue), "'", "''") & "'")
                    If dr("MitarbeiterArt") = "Arbeitnehmer" Then
                        Me.CheckArbeitnehmer.Checked = True
                        Me.CheckUnternehmer.Checked = False
                    Else
                        Me.CheckUnternehmer.Checked = True
                        Me.CheckArbeitnehmer.Checked = False
                    End If
                Next dr
            End If
        Catch ex As Exception
            XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try
    End Sub

    Private Sub BarLarge_save_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarLarge_save.ItemClick
        AntragSpeichernClose()
    End Sub

    ''' <summary>
    ''' With _saveonclose set, the form closes only after ReiseSpeichern succeeds, so a failed
    ''' validation keeps the user's input on screen. Without it, the form closes without writing
    ''' anything.
    ''' </summary>
    Private Sub AntragSpeichernClose()
        Try
            If _saveonclose Then
                If ReiseSpeichern() Then
                    MainForm.ReisenFüllen()
                    Me.Opacity = 0.0
                    Me.DialogResult = Windows.Forms.DialogResult.OK
                    Me.Close()
                End If
            Else
                Me.Opacity = 0.0
                Me.DialogResult = Windows.Forms.DialogResult.OK
                Me.Close()
            End If

        Catch ex As Exception
            Alert(ex.ToString, "Formular: " & Me.Name.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Each cost editor caches its currency-formatted value in its own field and then recomputes
    ''' the total. A conversion error shows a field-specific message instead of the raw exception.
    ''' </summary>
    Private Sub Übernachtung_EditValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Übernachtung.EditValueChanged
        Try
            _übernacht = Format(Übernachtung.EditValue, "Currency")
            SetGesamt()
        Catch ex As Exception
            XtraMessageBox.Show(Me, "Bitte geben Sie einen korrekten Betrag im Summenfeld für Übernachtungskosten ein!")
        End Try
    End Sub
    ''' <summary>
    ''' When the field loses focus, its displayed value is rewritten in currency format. This
    ''' triggers EditValueChanged again and so recomputes the total once more.
    ''' </summary>
    Private Sub Übernachtung_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Übernachtung.Validating
        Try
            Übernachtung.EditValue = Format(Übernachtung.EditValue, "Currency")
        Catch ex As Exception
            XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try
    End Sub

    Private Sub Verpflegung_EditValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Verpflegung.EditValueChanged
        Try
            _verpfleg = Format(Verpflegung.EditValue, "Currency")
            SetGesamt()
        Catch ex As Exception
            XtraMessageBox.Show(Me, "Bitte geben Sie einen korrekten Betrag im Summenfeld für Verpflegungskosten ein!")
        End Try
    End Sub
    Private Sub Verpflegung_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Verpflegung.Validating
        Try
            Verpflegung.EditValue = Format(Verpflegung.EditValue, "Currency")
        Catch ex As Exception
            XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try
    End Sub

    Private Sub Belege_EditValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Belege.EditValueChanged
        Try
            _beleg = Format(Belege.EditValue, "Currency")
            SetGesamt()
        Catch ex As Exception
            XtraMessageBox.Show(Me, "Bitte geben Sie einen korrekten Betrag im Summenfeld für Belegkosten ein!")
        End Try
    End Sub

    Private Sub Belege_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Belege.Validating
        Try
            Belege.EditValue = Format(Belege.EditValue, "Currency")
        Catch ex As Exception
            XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try
    End Sub

    Private Sub Fahrtkosten_EditValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Fahrtkosten.EditValueChanged
        Try
            _fahrt = Format(Fahrtkosten.EditValue, "Currency")
            SetGesamt()
        Catch ex As Exception
            XtraMessageBox.Show(Me, "Bitte geben Sie einen korrekten Betrag im Summenfeld für Fahrtkosten ein!")
        End Try
    End Sub
    Private Sub Fahrtkosten_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Fahrtkosten.Validating
        Try
            Fahrtkosten.EditValue = Format(Fahrtkosten.EditValue, "Currency")
        Catch ex As Exception
            XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try
    End Sub

    ''' <summary>
    ''' Kosten is derived from the four cached cost fields rather than read from the editors
    ''' directly, so it reflects the last EditValueChanged of each one.
    ''' </summary>
    Public Sub SetGesamt()
        Try
            Kosten.EditValue = CDbl(_fahrt + _beleg + _verpfleg + _übernacht)
        Catch ex As Exception
            Alert(ex.ToString, "Formular: " & Me.Name.ToString)
        End Try
    End Sub

    Private Sub Bar_Print_ItemClick(ByVal sender As Object, ByVal e As ItemClickEventArgs) Handles BarLarge_AntragDruck.ItemClick

        Try
            If CDbl(ReiseID) = 0 Then
            End If
            Dim blnExport As Boolean
            ' Printing always saves first. If the save fails validation, nothing is printed.
            If Not ReiseSpeichern() Then Exit Sub

            blnExport = False
            ' A request still in status "angelegt" is printed with the third argument True and
            ' keeps its status. Any other status is printed with False.
            If Status.Text.ToString = "angelegt" Then
                blnExport = True
            Else
                blnExport = False
            End If

            If blnExport = True Then
                If reiseDrucken(True, "Drucken", True) = True Then

                End If
            Else
                If reiseDrucken(True, "Drucken", False) = True Then
                    ' After a successful print in that case, the status becomes "beantragt/Druck"
                    ' and the request is saved a second time. Because ReiseID is now set, this
                    ' save updates the existing row.
                    Status.Text = "beantragt/Druck"
                    If ReiseSpeichern() Then
                        MainForm.ReisenFüllen()
                    End If

                End If

            End If

        Catch ex As Exception
            Alert(ex.ToString, "Formular: " & Me.Name.ToString)
        End Try
    End Sub


End Class
