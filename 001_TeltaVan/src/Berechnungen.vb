' Computes daily meal and overnight allowances and per-trip sums for travel expense records.
' Inputs come from the ReiseForm editors and from the in-memory DataSets held by DBDaten.
' berechnePauschalen and berechnePauschalen2tägig handle one trip day: SetzePauschalen supplies
' the rate rows, GetVP picks a rate tier from the hours, and GetVPKuerzung works out a reduction
' for provided meals. When other trips of the same traveller overlap that day, the day's meal
' allowance is moved onto one trip by rewriting rows in DSReisen_Pauschalen and totals in
' DSReisen. The berechne… functions then add up per-trip columns from those tables; every method
' catches its own exceptions and shows them in an XtraMessageBox.
Imports DevExpress.XtraEditors

Module Berechnungen
    ''' <summary>
    ''' Works out one day (reisetag) of trip ReiseID and returns hours, meal amounts, meal reduction
    ''' and overnight amounts through the ByRef parameters. Form fields such as BeginnDatum,
    ''' EndeDatum and TaetBeginn are read from ReiseForm, so the form must be showing the same trip
    ''' as ReiseID. Meal amounts either come back to the caller or, when an overlapping trip of the
    ''' same traveller takes the day, are written onto that other trip while the caller receives
    ''' zeros.
    ''' </summary>
    Public Sub berechnePauschalen(ByVal landID As Integer, ByVal reisetag As DateTime, ByRef anzahlStunden As Double, ByRef verpflegungspauschale As Decimal, ByRef übernachtungspauschale As Decimal, _
        ByRef verpflegungPauschalbesteuert As Decimal, ByRef VerpflegungDirektbesteuert As Decimal, ByRef übernachtungspauschaleOffiziell As Decimal, ByVal ReiseID As Integer, ByRef VerpflPauschKuerzung As Decimal)
        Try
            ' Stays 0 unless the reduction is computed after the tier lookup; it is either
            ' returned or booked onto the other trip.
            Dim VerpflPauschKuerzungCalc As Decimal = 0
            ' Trip and country that finally carry the day's meal allowance; both start as this
            ' trip and can switch to an overlapping trip inside the merge loop.
            Dim GesamtReiseId As Integer = ReiseID
            Dim GesamtLand As Integer = landID
            Dim date0 As String = "#" & reisetag.Month & "/" & reisetag.Day & "/" & reisetag.Year & "#"
            With ReiseForm
                Dim dsPauschalen As DataSet = Nothing
                ' Meal amounts are zero once reisetag is at or past TaetBeginn plus three months;
                ' for example a TaetBeginn on the 10th of a month zeroes every day from the 10th
                ' three months later onward. In this branch anzahlStunden is not assigned, and the
                ' overnight part below still runs.
                If CType(.TaetBeginn.EditValue, DateTime).AddMonths(3) <= reisetag Then
                    verpflegungspauschale = 0
                    verpflegungPauschalbesteuert = 0
                    VerpflegungDirektbesteuert = 0
                    VerpflPauschKuerzung = 0
                Else
                    ' Row 0 of this table is the one GetVP reads: the latest own rate row for the
                    ' country if there is one, otherwise the latest PSCH row.
                    dsPauschalen = SetzePauschalen(landID, reisetag)

                    ' Without any rate row for this country and day, all meal-related ByRef values
                    ' stay as the caller passed them.
                    If dsPauschalen.Tables(0).Rows.Count <> 0 Then
                        'get Reisender
                        Dim sqlStr As String = "ReiseID = " & ReiseID
                        ' dr(0) expects the trip to be present in DSReisen; a missing row raises
                        ' an exception that ends in the catch block.
                        Dim dr() As System.Data.DataRow = DBDaten.DSReisen.Tables(0).Select(sqlStr)
                        Dim reisender As String = dr(0)("Reisender")
                        'check if there are 2 reisen on same dates
                        sqlStr = "ReiseID <> " & ReiseID
                        sqlStr += " AND Reisender = '" & Replace(reisender, "'", "''") & "'"
                        sqlStr += " AND BeginnDatum <= '" & reisetag & "' AND EndeDatum >= '" & reisetag & "'"
                        dr = DBDaten.DSReisen.Tables(0).Select(sqlStr)
                        Dim Uhrzeit As Integer
                        ' Hours for this day come from the form fields. On a single-day trip it is
                        ' end minus begin, e.g. 08:00 to 15:30 gives 7.5.
                        If CType(.BeginnDatum.Text, DateTime).ToShortDateString = CType(.EndeDatum.Text, DateTime).ToShortDateString Then
                            Dim beginn As DateTime = CType((.BeginnDatum.Text & " " & .BeginnUhrzeit.Text), DateTime)
                            Dim ende As DateTime = CType((.EndeDatum.Text & " " & .EndeUhrzeit.Text), DateTime)
                            Dim anzahlZeit As TimeSpan = ende.Subtract(beginn)
                            anzahlStunden = anzahlZeit.TotalHours
                            Uhrzeit = SetTime(CType(.EndeUhrzeit.Text, DateTime))
                        Else
                            ' First day of a multi-day trip: from the start time up to the
                            ' following midnight, so a start at 18:00 gives 6 hours.
                            If reisetag = CType((CType(.BeginnDatum.Text, DateTime).ToShortDateString), DateTime) Then
                                Dim beginn As DateTime = CType((.BeginnDatum.Text & " " & .BeginnUhrzeit.Text), DateTime)
                                Dim ende As DateTime = CType(.BeginnDatum.Text, DateTime).AddDays(1)
                                Dim anzahlZeit As TimeSpan = ende.Subtract(beginn)
                                anzahlStunden = anzahlZeit.TotalHours
                                ' Uhrzeit is set to the constant 84924 here instead of a SetTime
                                ' value; it is only used for the comparison with HourEndLater
                                ' after the merge loop.
                                Uhrzeit = 84924
                            ElseIf reisetag = CType((CType(.EndeDatum.Text, DateTime).ToShortDateString), DateTime) Then
                                Dim beginn As DateTime = CType(.EndeDatum.Text, DateTime)
                                Dim ende As DateTime = CType((.EndeDatum.Text & " " & .EndeUhrzeit.Text), DateTime)
                                Dim anzahlZeit As TimeSpan = ende.Subtract(beginn)
                                anzahlStunden = anzahlZeit.TotalHours
                                Uhrzeit = SetTime(CType(.EndeUhrzeit.Text, DateTime))
                            Else
                                ' A day strictly between first and last day counts as a full 24
                                ' hours.
                                anzahlStunden = 24
                                Uhrzeit = 84924
                            End If
                        End If
                        'only if duration is less than 24 hours check for 2nd reise on same date
                        If anzahlStunden < 24 Then
                            If dr.Length > 0 Then
                                Dim HourEndLater As Integer = 0
                                Dim EndeOtherReise As Integer

                                ' For each overlapping trip: add its hours on reisetag, take its
                                ' already-booked meal amounts for that day off it, and track which
                                ' trip becomes the receiving trip.
                                For Each dr2 As DataRow In dr
                                    Dim anzahlstundenVorher As Double = 0
                                    If CType(dr2("BeginnDatum"), DateTime).ToShortDateString = CType(dr2("EndeDatum"), DateTime).ToShortDateString Then
                                        ' The SetTime results are divided by 3600 to give the
                                        ' hours the other trip spends on reisetag when it starts
                                        ' and ends on the same day.
                                        anzahlstundenVorher = ((SetTime(GetTime(dr2("EndeUhrzeit")))) / 60 / 60) - ((SetTime(GetTime(dr2("BeginnUhrzeit")))) / 60 / 60)
                                        EndeOtherReise = dr2("EndeUhrzeit")
                                    Else
                                        ' If reisetag is neither the other trip's first nor its
                                        ' last day, anzahlstundenVorher stays 0 and EndeOtherReise
                                        ' keeps the value from the previous iteration.
                                        If reisetag = CType(CType(dr2("BeginnDatum"), DateTime).ToShortDateString, DateTime) Then
                                            anzahlstundenVorher = 24 - ((SetTime(GetTime(dr2("BeginnUhrzeit")))) / 60 / 60)
                                            EndeOtherReise = 84924
                                        ElseIf reisetag = CType(CType(dr2("EndeDatum"), DateTime).ToShortDateString, DateTime) Then
                                            anzahlstundenVorher = ((SetTime(GetTime(dr2("EndeUhrzeit"))) / 60 / 60))
                                            EndeOtherReise = dr2("EndeUhrzeit")
                                        End If
                                    End If
                                    ' HourEndLater is compared with the other trip's EndeUhrzeit
                                    ' column but then set to EndeOtherReise; the trip that passes
                                    ' this test becomes the candidate receiving trip.
                                    If HourEndLater < dr2("EndeUhrzeit") Then
                                        HourEndLater = EndeOtherReise
                                        GesamtReiseId = dr2("ReiseId")
                                        ' The candidate's country is looked up through its Zielort
                                        ' in DSZielorte; Select(...)(0) needs a matching Zielort
                                        ' row.
                                        GesamtLand = DBDaten.DSZielorte.Tables(0).Select("Zielort = '" & Replace(dr2("Zielort").ToString, "'", "''") & "'")(0)("LandID")
                                    End If
                                    ' Running total of this trip's hours plus the hours of every
                                    ' overlapping trip on reisetag; it decides the tier later.
                                    anzahlStunden = anzahlStunden + anzahlstundenVorher

                                    Dim vpSumme As Double = 0
                                    Dim vpbeSumme As Double = 0
                                    Dim vpdir As Double = 0
                                    ' Collects the other trip's meal amounts already booked for
                                    ' reisetag and zeroes them in its day rows. For example a row
                                    ' with 14.00 gives vpSumme 14 and the row becomes 0.
                                    sqlStr = "ReiseID=" & dr2("ReiseID")
                                    sqlStr += " AND Datum = '" & reisetag & "'"
                                    Dim dr3() As System.Data.DataRow = DBDaten.DSReisen_Pauschalen.Tables(0).Select(sqlStr)
                                    If dr3.Length > 0 Then
                                        For Each row3 As DataRow In dr3
                                            vpSumme = vpSumme + Convert.ToDouble(toDec(row3("Verpflegungspauschale")))
                                            vpbeSumme = vpbeSumme + Convert.ToDouble(toDec(row3("VerpflegungPauschalbesteuert")))
                                            vpdir = vpdir + Convert.ToDouble(toDec(row3("VerpflegungDirektbesteuert")))
                                            row3("Verpflegungspauschale") = 0
                                            row3("VerpflegungPauschalbesteuert") = 0
                                            row3("VerpflegungDirektbesteuert") = 0
                                        Next
                                        ' Day-row changes are passed to Update_DSReisen_Pauschalen
                                        ' before the trip totals are adjusted.
                                        DBDaten.Update_DSReisen_Pauschalen(False)
                                    End If
                                    ' Lowers the other trip's totals in DSReisen by the amounts
                                    ' just zeroed, so its totals still equal the sum of its day
                                    ' rows.
                                    dr2("Verpflegung") = dr2("Verpflegung") - vpSumme
                                    dr2("VerpflegungPauschalbesteuert") = dr2("VerpflegungPauschalbesteuert") - vpbeSumme
                                    dr2("VerpflegungDirektbesteuert") = dr2("VerpflegungDirektbesteuert") - vpdir
                                Next
                                ' The day stays with this trip unless the tracked end of an
                                ' overlapping trip is later than this trip's Uhrzeit.
                                If HourEndLater <= Uhrzeit Then
                                    GesamtReiseId = ReiseID
                                    GesamtLand = landID
                                End If
                                'check if summe of all hours is > 24
                                If anzahlStunden > 24 Then
                                    DevExpress.XtraEditors.XtraMessageBox.Show("Die gesamte Stundenzahl für den Reisenden übersteigt am " & reisetag & " 24 Stunden!", _
                                        "Verpflegungpauschale", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Exclamation)
                                End If
                            End If
                        End If

                        ' When the receiving trip lies in another country, the rate rows are
                        ' reloaded for that country before the tier is chosen.
                        If landID <> GesamtLand Then
                            dsPauschalen.Clear()
                            dsPauschalen = SetzePauschalen(GesamtLand, reisetag)
                        End If

                        Dim vp3,
                            vpst3,
                            vpdirst3 As Object

                        ' Tier lookup with the combined hours; the three results may be DBNull
                        ' when the rate row has no value in that column.
                        GetVP(dsPauschalen, reisetag, anzahlStunden, vp3, vpst3, vpdirst3)

                        ' The reduction uses this trip's ReiseID and landID even when the day is
                        ' booked onto GesamtReiseId.
                        VerpflPauschKuerzungCalc = GetVPKuerzung(ReiseID, reisetag, landID, vp3)

                        ' Booking onto the other trip: find or create its DSReisen_Pauschalen row
                        ' for reisetag, write the meal amounts and reduction there, and add them
                        ' to that trip's DSReisen totals.
                        If ReiseID <> GesamtReiseId Then
                            sqlStr = "ReiseID=" & GesamtReiseId
                            sqlStr += " AND Datum = '" & reisetag & "'"
                            Dim dr3() As System.Data.DataRow = DBDaten.DSReisen_Pauschalen.Tables(0).Select(sqlStr)

                            Dim rowPauschalen As DataRow

                            ' A new row starts with zero overnight amounts and records the
                            ' combined hours; an existing row keeps its own AnzahlStunden and
                            ' overnight values.
                            If dr3.Length = 0 Then
                                rowPauschalen = DBDaten.DSReisen_Pauschalen.Tables(0).NewRow
                                rowPauschalen("ReiseId") = GesamtReiseId
                                rowPauschalen("Datum") = reisetag
                                rowPauschalen("LandId") = GesamtLand
                                rowPauschalen("AnzahlStunden") = anzahlStunden
                                rowPauschalen("übernachtungspauschale") = 0
                                rowPauschalen("übernachtungspauschaleOffiziell") = 0
                            Else
                                rowPauschalen = dr3(0)
                            End If
                            rowPauschalen("Verpflegungspauschale") = toDec(vp3)
                            rowPauschalen("VerpflegungPauschalbesteuert") = toDec(vpst3)
                            rowPauschalen("VerpflegungDirektbesteuert") = toDec(vpdirst3)
                            rowPauschalen("VerpflPauschKuerzung") = VerpflPauschKuerzungCalc
                            ' Only a newly built row is added; an existing one is already in the
                            ' table and was changed in place.
                            If dr3.Length = 0 Then
                                DBDaten.DSReisen_Pauschalen.Tables(0).Rows.Add(rowPauschalen)
                            End If
                            DBDaten.Update_DSReisen_Pauschalen(False)

                            ' The receiving trip's totals grow by the same amounts written into
                            ' its day row, mirroring the subtraction done for the other trips in
                            ' the loop.
                            sqlStr = "ReiseID = " & GesamtReiseId
                            dr = DBDaten.DSReisen.Tables(0).Select(sqlStr)
                            dr(0)("Verpflegung") = toDec(dr(0)("Verpflegung")) + toDec(vp3)
                            dr(0)("VerpflegungPauschalbesteuert") = toDec(dr(0)("VerpflegungPauschalbesteuert")) + toDec(vpst3)
                            dr(0)("VerpflegungDirektbesteuert") = toDec(dr(0)("VerpflegungDirektbesteuert")) + toDec(vpdirst3)
                            dr(0)("VerpflPauschKuerzung") = toDec(dr(0)("VerpflPauschKuerzung")) + toDec(VerpflPauschKuerzungCalc)

                            ' This trip returns zeros so the day is not counted on two trips.
                            verpflegungspauschale = 0
                            verpflegungPauschalbesteuert = 0
                            VerpflegungDirektbesteuert = 0
                            VerpflPauschKuerzung = 0
                        Else

                            ' DBNull rate values become 0 before the assignment to the Decimal
                            ' parameters.
                            verpflegungspauschale = IIf(IsDBNull(vp3), 0, vp3)
                            verpflegungPauschalbesteuert = IIf(IsDBNull(vpst3), 0, vpst3)
                            VerpflegungDirektbesteuert = IIf(IsDBNull(vpdirst3), 0, vpdirst3)
                            VerpflPauschKuerzung = VerpflPauschKuerzungCalc
                        End If
                    End If
                End If
                ' The overnight part runs after both meal branches, including the three-month
                ' branch where dsPauschalen is still Nothing.
                If Not IsNothing(dsPauschalen) Then
                    dsPauschalen.Clear()
                End If
                ' Overnight rates use this trip's landID, not GesamtLand.
                dsPauschalen = SetzePauschalenUebern(landID, reisetag)
                If dsPauschalen.Tables(0).Rows.Count <> 0 Then
                    Dim ü3 As Object
                    ' An overnight allowance applies only to days after the first day of a
                    ' multi-day trip, and only when rgStatus is 0. On a three-day trip the first
                    ' day gets 0 and the second and last days get the rate from row 0; a
                    ' single-day trip gets 0.
                    If (Not (CType(.BeginnDatum.Text, DateTime).ToShortDateString = CType(.EndeDatum.Text, DateTime).ToShortDateString) _
                        And Not (reisetag = CType((CType(.BeginnDatum.Text, DateTime).ToShortDateString), DateTime))) And ReiseForm.rgStatus.EditValue = 0 Then
                        ü3 = dsPauschalen.Tables(0).Rows(0)("übernachtungspauschale")
                        If dsPauschalen.Tables(0).Rows.Count = 2 And ü3 = 0 Then
                        End If
                    Else
                        ü3 = 0
                    End If
                    übernachtungspauschale = IIf(IsDBNull(ü3), 0, ü3)
                    ' The official overnight amount comes from the newest PSCH row for the country
                    ' that is valid on reisetag; the loop stops after the first row, and with no
                    ' row the value stays 0.
                    Dim _i As Integer = 0
                    Dim übernachtungspauschaleAmt As Object = 0
                    With DBDaten.DSPauschalen.Tables("PSCH")
                        For Each row2 As DataRow In .Select("LandID=" & landID & " AND '" & reisetag & "' >= gültigAb", "gültigAb DESC")
                            übernachtungspauschaleAmt = row2!Übernachtungspauschale
                            _i = _i + 1
                            If _i >= 1 Then Exit For
                        Next
                        übernachtungspauschaleOffiziell = IIf(IsDBNull(übernachtungspauschaleAmt), 0, übernachtungspauschaleAmt)
                    End With
                End If
            End With
        Catch ex As Exception
            ' After an exception the ByRef values keep whatever was assigned before the failure.
            XtraMessageBox.Show(ex.ToString, ex.Source)
        End Try
    End Sub
    ''' <summary>
    ''' Variant of berechnePauschalen that trusts the anzahlStunden passed in instead of deriving
    ''' hours from the form. It takes the receiving trip's country from that trip's LandId column
    ''' and has no three-month check. The reduction is always 0 and both overnight amounts are
    ''' returned as 0.
    ''' </summary>
    Public Sub berechnePauschalen2tägig(ByVal landID As Integer, ByVal reisetag As DateTime, ByRef anzahlStunden As Double, ByRef verpflegungspauschale As Decimal, ByRef übernachtungspauschale As Decimal, _
        ByRef verpflegungPauschalbesteuert As Decimal, ByRef VerpflegungDirektbesteuert As Decimal, ByRef übernachtungspauschaleOffiziell As Decimal, ByVal ReiseID As Integer, ByRef VerpflPauschKuerzung As Decimal)
        Try
            Dim GesamtReiseId As Integer = ReiseID
            Dim GesamtLand As Integer = landID
            Dim date0 As String = "#" & reisetag.Month & "/" & reisetag.Day & "/" & reisetag.Year & "#"
            With ReiseForm
                ' Same two-row rate lookup as in berechnePauschalen; row 0 is the own rate row
                ' when present, otherwise the PSCH row.
                Dim dsPauschalen As DataSet = SetzePauschalen(landID, reisetag)
                If dsPauschalen.Tables(0).Rows.Count <> 0 Then
                    'get Reisender
                    Dim sqlStr As String = "ReiseID = " & ReiseID
                    Dim dr() As System.Data.DataRow = DBDaten.DSReisen.Tables(0).Select(sqlStr)
                    Dim reisender As String = dr(0)("Reisender")
                    Dim Uhrzeit As Integer
                    ' Uhrzeit is the constant 84924 when the trip begins on reisetag, otherwise
                    ' the trip row's EndeUhrzeit; the DateTime comparison includes any time part
                    ' stored in Beginndatum.
                    If dr(0)("Beginndatum") = reisetag Then
                        Uhrzeit = 84924
                    Else
                        Uhrzeit = dr(0)("EndeUhrzeit")
                    End If
                    'check if there are 2 reisen on same dates
                    sqlStr = "ReiseID <> " & ReiseID
                    sqlStr += " AND Reisender = '" & Replace(reisender, "'", "''") & "'"
                    sqlStr += " AND BeginnDatum <= '" & reisetag & "' AND EndeDatum >= '" & reisetag & "'"
                    dr = DBDaten.DSReisen.Tables(0).Select(sqlStr)

                    'only if duration is less than 24 hours check for 2nd reise on same date
                    If anzahlStunden < 24 Then
                        If dr.Length > 0 Then
                            Dim HourEndLater As Integer = 0
                            Dim EndeOtherReise As Integer
                            For Each dr2 As DataRow In dr
                                Dim anzahlstundenVorher As Double = 0
                                ' Hours of the other trip on reisetag, computed exactly as in
                                ' berechnePauschalen; a middle day of the other trip adds 0.
                                If CType(dr2("BeginnDatum"), DateTime).ToShortDateString = CType(dr2("EndeDatum"), DateTime).ToShortDateString Then
                                    anzahlstundenVorher = ((SetTime(GetTime(dr2("EndeUhrzeit")))) / 60 / 60) - ((SetTime(GetTime(dr2("BeginnUhrzeit")))) / 60 / 60)
                                    EndeOtherReise = dr2("EndeUhrzeit")
                                Else
                                    If reisetag = CType(CType(dr2("BeginnDatum"), DateTime).ToShortDateString, DateTime) Then
                                        anzahlstundenVorher = 24 - ((SetTime(GetTime(dr2("BeginnUhrzeit")))) / 60 / 60)
                                        EndeOtherReise = 84924
                                    ElseIf reisetag = CType(CType(dr2("EndeDatum"), DateTime).ToShortDateString, DateTime) Then
                                        anzahlstundenVorher = ((SetTime(GetTime(dr2("EndeUhrzeit"))) / 60 / 60))
                                        EndeOtherReise = dr2("EndeUhrzeit")
                                    End If
                                End If
                                ' The candidate receiving trip's country is read straight from the
                                ' other trip's LandId column instead of through DSZielorte.
                                If HourEndLater < dr2("EndeUhrzeit") Then
                                    HourEndLater = EndeOtherReise
                                    GesamtReiseId = dr2("ReiseId")
                                    GesamtLand = dr2("LandId")
                                End If
                                anzahlStunden = anzahlStunden + anzahlstundenVorher

                                Dim vpSumme As Double = 0
                                Dim vpbeSumme As Double = 0
                                Dim vpdir As Double = 0
                                ' Moves the other trip's booked meal amounts for reisetag off its
                                ' day rows and, just below, off its DSReisen totals.
                                sqlStr = "ReiseID=" & dr2("ReiseID")
                                sqlStr += " AND Datum = '" & reisetag & "'"
                                Dim dr3() As System.Data.DataRow = DBDaten.DSReisen_Pauschalen.Tables(0).Select(sqlStr)
                                If dr3.Length > 0 Then
                                    For Each row3 As DataRow In dr3
                                        vpSumme = vpSumme + Convert.ToDouble(toDec(row3("Verpflegungspauschale")))
                                        vpbeSumme = vpbeSumme + Convert.ToDouble(toDec(row3("VerpflegungPauschalbesteuert")))
                                        vpdir = vpdir + Convert.ToDouble(toDec(row3("VerpflegungDirektbesteuert")))
                                        row3("Verpflegungspauschale") = 0
                                        row3("VerpflegungPauschalbesteuert") = 0
                                        row3("VerpflegungDirektbesteuert") = 0
                                    Next
                                    DBDaten.Update_DSReisen_Pauschalen(False)
                                End If
                                dr2("Verpflegung") = dr2("Verpflegung") - vpSumme
                                dr2("VerpflegungPauschalbesteuert") = dr2("VerpflegungPauschalbesteuert") - vpbeSumme
                                dr2("VerpflegungDirektbesteuert") = dr2("VerpflegungDirektbesteuert") - vpdir
                            Next
                            ' The day stays with this trip unless an overlapping trip's tracked
                            ' end is later than Uhrzeit.
                            If HourEndLater <= Uhrzeit Then
                                GesamtReiseId = ReiseID
                                GesamtLand = landID
                            End If
                            'check if summe of all hours is > 24
                            If anzahlStunden > 24 Then
                                DevExpress.XtraEditors.XtraMessageBox.Show("Die gesamte Stundenzahl für den Reisenden übersteigt am " & reisetag & " 24 Stunden!", _
                                    "Verpflegungpauschale", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Exclamation)
                            End If
                        End If
                    End If

                    ' Reloads rates when the receiving trip's country differs.
                    If landID <> GesamtLand Then
                        dsPauschalen.Clear()
                        dsPauschalen = SetzePauschalen(GesamtLand, reisetag)
                    End If

                    Dim vp,
                        vpst,
                        vpdirst As Object

                    GetVP(dsPauschalen, reisetag, anzahlStunden, vp, vpst, vpdirst)

                    ' Same find-or-create booking onto the receiving trip as in
                    ' berechnePauschalen, except the reduction columns are set to 0.
                    If ReiseID <> GesamtReiseId Then
                        sqlStr = "ReiseID=" & GesamtReiseId
                        sqlStr += " AND Datum = '" & reisetag & "'"
                        Dim dr3() As System.Data.DataRow = DBDaten.DSReisen_Pauschalen.Tables(0).Select(sqlStr)
                        Dim rowPauschalen As DataRow

                        If dr3.Length = 0 Then
                            rowPauschalen = DBDaten.DSReisen_Pauschalen.Tables(0).NewRow
                            rowPauschalen("ReiseId") = GesamtReiseId
                            rowPauschalen("Datum") = reisetag
                            rowPauschalen("LandId") = GesamtLand
                            rowPauschalen("AnzahlStunden") = anzahlStunden
                            rowPauschalen("übernachtungspauschale") = 0
                            rowPauschalen("übernachtungspauschaleOffiziell") = 0
                        Else
                            rowPauschalen = dr3(0)
                        End If
                        rowPauschalen("Verpflegungspauschale") = toDec(vp)
                        rowPauschalen("VerpflegungPauschalbesteuert") = toDec(vpst)
                        rowPauschalen("VerpflegungDirektbesteuert") = toDec(vpdirst)
                        rowPauschalen("VerpflPauschKuerzung") = 0
                        If dr3.Length = 0 Then
                            DBDaten.DSReisen_Pauschalen.Tables(0).Rows.Add(rowPauschalen)
                        End If
                        DBDaten.Update_DSReisen_Pauschalen(False)

                        sqlStr = "ReiseID = " & GesamtReiseId
                        dr = DBDaten.DSReisen.Tables(0).Select(sqlStr)
                        dr(0)("Verpflegung") = toDec(dr(0)("Verpflegung")) + toDec(vp)
                        dr(0)("VerpflegungPauschalbesteuert") = toDec(dr(0)("VerpflegungPauschalbesteuert")) + toDec(vpst)
                        dr(0)("VerpflegungDirektbesteuert") = toDec(dr(0)("VerpflegungDirektbesteuert")) + toDec(vpdirst)
                        ' The receiving trip's reduction total is overwritten with 0 rather than
                        ' increased.
                        dr(0)("VerpflPauschKuerzung") = 0

                        verpflegungspauschale = 0
                        verpflegungPauschalbesteuert = 0
                        VerpflegungDirektbesteuert = 0
                        VerpflPauschKuerzung = 0
                    Else

                        ' DBNull tier values become 0 for the caller.
                        verpflegungspauschale = IIf(IsDBNull(vp), 0, vp)
                        verpflegungPauschalbesteuert = IIf(IsDBNull(vpst), 0, vpst)
                        VerpflegungDirektbesteuert = IIf(IsDBNull(vpdirst), 0, vpdirst)
                        VerpflPauschKuerzung = 0
                    End If
                End If
                übernachtungspauschale = 0
                übernachtungspauschaleOffiziell = 0
            End With
        Catch ex As Exception
            ' On an exception the ByRef values keep what was assigned before the failure.
            XtraMessageBox.Show(ex.ToString, ex.Source)
        End Try
    End Sub
    ''' <summary>
    ''' Builds a DataSet with one table of at most two rows for a country and day: first the newest
    ''' DSVerpflegung_FI row valid on reisetag, then the newest PSCH row. The table has
    ''' DSVerpflegung_FI's schema, and ImportRow copies only columns whose names match it. Callers
    ''' read row 0, so the own rate wins and PSCH serves as the fallback. The table is empty when
    ''' neither source has a row.
    ''' </summary>
    Private Function SetzePauschalen(ByVal iLandKZ As Integer, ByVal reisetag As DateTime) As DataSet
        Dim iLand As Integer = iLandKZ
        Dim dsPauschalen As New DataSet
        Dim drPSCHBEK() As System.Data.DataRow
        Dim drPSCH() As System.Data.DataRow

        dsPauschalen.Clear()
        ' Sorting by gültigAb descending puts the most recently valid rate first; reisetag enters
        ' the filter in its default string form.
        drPSCHBEK = DBDaten.DSVerpflegung_FI.Tables(0).Select("LandID=" & iLand & " AND '" & reisetag & "' >= gültigAb", "gültigAb DESC")
        Dim dtVPfinal As DataTable = DBDaten.DSVerpflegung_FI.Tables(0).Clone
        Dim i As Integer = 0
        'für Verpflegung
        Dim rowPauschalen As DataRow
        ' The counter ends the loop after the first row, so at most one row comes from each
        ' source.
        For Each rowPauschalen In drPSCHBEK
            dtVPfinal.ImportRow(rowPauschalen)
            i = i + 1
            If i >= 1 Then Exit For
        Next
        ' The PSCH row is added second, so it only becomes row 0 when DSVerpflegung_FI had no
        ' matching row.
        drPSCH = DBDaten.DSPauschalen.Tables("PSCH").Select("LandID=" & iLand & " AND '" & reisetag & "' >= gültigAb", "gültigAb DESC")
        i = 0
        For Each rowPSCH As DataRow In drPSCH
            dtVPfinal.ImportRow(rowPSCH)
            i = i + 1
            If i >= 1 Then Exit For
        Next

        dsPauschalen.Tables.Add(dtVPfinal)
        Return dsPauschalen
    End Function
    ''' <summary>
    ''' Same two-source lookup as SetzePauschalen, for overnight rates: the newest DSÜbernachtung_FI
    ''' row first, then the newest PSCH row, in a table with DSÜbernachtung_FI's schema.
    ''' </summary>
    Private Function SetzePauschalenUebern(ByVal iLandKZ As Integer, ByVal reisetag As DateTime) As DataSet
        Dim iLand As Integer = iLandKZ
        Dim dsPauschalenUebern As New DataSet
        Dim drUEBER() As System.Data.DataRow
        Dim drPSCH() As System.Data.DataRow

        dsPauschalenUebern.Clear()
        ' Newest row first by gültigAb; only the first is imported.
        drUEBER = DBDaten.DSÜbernachtung_FI.Tables(0).Select("LandID=" & iLand & " AND '" & reisetag & "' >= gültigAb", "gültigAb DESC")
        Dim dtVPfinal As DataTable = DBDaten.DSÜbernachtung_FI.Tables(0).Clone
        Dim i As Integer = 0
        For Each rowÜbernachtung As DataRow In drUEBER
            dtVPfinal.ImportRow(rowÜbernachtung)
            i = i + 1
            If i >= 1 Then Exit For
        Next
        ' The PSCH row follows as the fallback and becomes row 0 only if no own overnight rate
        ' exists.
        drPSCH = DBDaten.DSPauschalen.Tables("PSCH").Select("LandID=" & iLand & " AND '" & reisetag & "' >= gültigAb", "gültigAb DESC")
        i = 0
        For Each rowPSCH As DataRow In drPSCH
            dtVPfinal.ImportRow(rowPSCH)
            i = i + 1
            If i >= 1 Then Exit For
        Next

        dsPauschalenUebern.Tables.Add(dtVPfinal)
        Return dsPauschalenUebern
    End Function
    ''' <summary>
    ''' Returns just the meal allowance for a country, day and given hours, with no overlap handling
    ''' and no writes to any table. The rate lookup is the same two-row build as SetzePauschalen,
    ''' done inline.
    ''' </summary>
    Public Sub berechnePauschalenCheck(ByVal landID As Integer, ByVal reisetag As DateTime, ByRef anzahlStunden As Double, ByRef verpflegungspauschale As Decimal)
        Try
            Dim date0 As String = "#" & reisetag.Month & "/" & reisetag.Day & "/" & reisetag.Year & "#"
            With ReiseForm
                'Verpflegung laden
                Dim dsPauschalen As New DataSet
                Dim drVP(),
                    drPSCH() As System.Data.DataRow
                dsPauschalen.Clear()
                ' Newest own meal rate valid on reisetag, followed by the newest PSCH rate as the
                ' fallback row.
                drVP = DBDaten.DSVerpflegung_FI.Tables(0).Select("LandID=" & landID & " AND '" & reisetag & "' >= gültigAb", "gültigAb DESC")
                Dim dtVPfinal As DataTable = DBDaten.DSVerpflegung_FI.Tables(0).Clone
                Dim i As Integer = 0
                For Each rowVP As DataRow In drVP
                    dtVPfinal.ImportRow(rowVP)
                    i = i + 1
                    If i >= 1 Then Exit For
                Next
                drPSCH = DBDaten.DSPauschalen.Tables("PSCH").Select("LandID=" & landID & " AND '" & reisetag & "' >= gültigAb", "gültigAb DESC")
                i = 0
                For Each rowPSCH As DataRow In drPSCH
                    dtVPfinal.ImportRow(rowPSCH)
                    i = i + 1
                    If i >= 1 Then Exit For
                Next
                dsPauschalen.Tables.Add(dtVPfinal)

                ' Without rate rows verpflegungspauschale keeps the caller's value.
                If dsPauschalen.Tables(0).Rows.Count <> 0 Then
                    Dim vp, _
                        vpste,
                        vpdirst As Object

                    ' Only vp is read afterwards, so the order of the other two output arguments
                    ' has no effect here.
                    GetVP(dsPauschalen, reisetag, anzahlStunden, vp, vpdirst, vpste)
                    verpflegungspauschale = IIf(IsDBNull(vp), 0, vp)
                End If
            End With
        Catch ex As Exception
            XtraMessageBox.Show(ex.ToString, ex.Source)
        End Try
    End Sub
    ''' <summary>
    ''' Reduction of the daily meal allowance for meals recorded in DSReisen_Beköst. It returns 0
    ''' for ReiseArt 3, when bVor2014 is true, or when there is no Beköst row for the trip and day
    ''' or no rate row. Otherwise breakfast, lunch and dinner each add 20, 40 and 40 percent of
    ''' Verpflegungspauschale3. If Zuzahlung exceeds that amount the result is 0. If the allowance
    ''' _vp is larger, the result is that amount minus Zuzahlung; otherwise it is _vp.
    ''' </summary>
    Private Function GetVPKuerzung(ByVal reiseID As Integer, ByVal reisetag As DateTime, ByVal iLandID As Integer, ByVal _vp As Object) As Decimal
        Try
            Dim bVor2014 As Boolean = reisetag.Year < 2014
            ' Any of these conditions ends the calculation with no reduction.
            If IsDBNull(reiseID) Or ReiseForm.ReiseArt.EditValue = 3 Or bVor2014 Then
                Return 0
            End If
            Dim _dsBeköst As New DataSet
            Dim _ZuzahlungsBetrag As Decimal
            Dim _Verpflegungspauschale3 As Decimal
            Dim drBeköst() As System.Data.DataRow
            Dim drPauschalen() As System.Data.DataRow


            _dsBeköst.Clear()
            With DBDaten.DSReisen_Beköst.Tables(0)
                ' Meal records for this trip and day; only the first matching row is used below.
                drBeköst = .Select("Reiseid= " & reiseID & " AND Datum='" & reisetag & "'", "")
            End With

            ' Own rate table first; the PSCH table is used only when the own table has no valid
            ' row for the country.
            drPauschalen = DBDaten.DSVerpflegung_FI.Tables(0).Select("LandID=" & iLandID & " AND '" & reisetag & "' >= gültigAb", "gültigAb DESC")
            If drPauschalen.Length = 0 Then
                'als Fallback vom Finanzamt nehmen
                drPauschalen = DBDaten.DSPauschalen.Tables("PSCH").Select("LandID=" & iLandID & " AND '" & reisetag & "' >= gültigAb", "gültigAb DESC")
            End If
            ' If either lookup found nothing, the If is skipped and the function ends without
            ' Return, which gives the Decimal default of 0.
            If drBeköst.Length > 0 And drPauschalen.Length > 0 Then
                _Verpflegungspauschale3 = IIf(IsDBNull(drPauschalen(0)("Verpflegungspauschale3")), 0, drPauschalen(0)("Verpflegungspauschale3"))
                _ZuzahlungsBetrag = IIf(IsDBNull(drBeköst(0)("Zuzahlung")), 0, drBeköst(0)("Zuzahlung"))
                Dim _AbzugProzent As Integer = 0
                ' Any flag value above 0 counts as a provided meal. Example: breakfast and dinner
                ' give 60; with Verpflegungspauschale3 = 24 the limit is 14.40.
                _AbzugProzent += IIf(CType(drBeköst(0)("FrühstückIsTrue"), Decimal) > 0, 20, 0)
                _AbzugProzent += IIf(CType(drBeköst(0)("MittagessenIsTrue"), Decimal) > 0, 40, 0)
                _AbzugProzent += IIf(CType(drBeköst(0)("AbendessenIsTrue"), Decimal) > 0, 40, 0)
                ' With the example limit of 14.40, a Zuzahlung of 15 gives 0.
                If _ZuzahlungsBetrag > ((_Verpflegungspauschale3 * _AbzugProzent) / 100) Then
                    'als Betrag auszahlen
                    Return 0
                Else
                    ' With Zuzahlung 0, a _vp of 24 returns 14.40 - 0 = 14.40, while a _vp of 12
                    ' is not above 14.40 and returns 12.
                    If _vp > ((_Verpflegungspauschale3 * _AbzugProzent) / 100) Then
                        Return ((_Verpflegungspauschale3 * _AbzugProzent) / 100) - _ZuzahlungsBetrag
                    Else
                        Return _vp

                    End If
                End If

            End If
        Catch ex As Exception
            ' Errors give a reduction of 0 after the message.
            XtraMessageBox.Show(ex.ToString, ex.Source)
            Return 0
        End Try

    End Function
    ''' <summary>
    ''' Picks the rate tier from row 0 of DS by hours and returns amount, flat-taxed part and
    ''' directly taxed part through the ByRef objects. DS must contain at least one row; the callers
    ''' check this first. Values may be DBNull, and callers convert those to 0.
    ''' </summary>
    Private Sub GetVP(ByRef DS As DataSet, ByVal reisetag As DateTime, ByVal anzahlStunden As Double, ByRef _vp As Object, ByRef _vpst As Object, ByRef _vpdirst As Object)
        Dim bVor2014 As Boolean = reisetag.Year < 2014
        'old PSCH: 8, 14, 24 hrs
        If bVor2014 Then
            Select Case anzahlStunden
                Case Is >= 24
                    _vp = DS.Tables(0).Rows(0)("Verpflegungspauschale3")
                    _vpst = DS.Tables(0).Rows(0)("pauschalbesteuert3")
                    _vpdirst = DS.Tables(0).Rows(0)("direktbesteuert3")
                    If DS.Tables(0).Rows.Count = 2 And _vp = 0 Then
                    End If
                ' In this scheme 14.5 hours gives tier 2, 10 hours tier 1, and 7.9 hours nothing.
                Case Is >= 14
                    _vp = DS.Tables(0).Rows(0)("Verpflegungspauschale2")
                    _vpst = DS.Tables(0).Rows(0)("pauschalbesteuert2")
                    _vpdirst = DS.Tables(0).Rows(0)("direktbesteuert2")
                    If DS.Tables(0).Rows.Count = 2 And _vp = 0 Then
                    End If
                Case Is >= 8
                    _vp = DS.Tables(0).Rows(0)("Verpflegungspauschale1")
                    _vpst = DS.Tables(0).Rows(0)("pauschalbesteuert1")
                    _vpdirst = DS.Tables(0).Rows(0)("direktbesteuert1")
                    If DS.Tables(0).Rows.Count = 2 And _vp = 0 Then
                    End If
                Case Else
                    _vp = 0
                    _vpst = 0
                    _vpdirst = 0
            End Select
        Else
            ' When bVor2014 is false there are only two paid tiers: 24 hours or more gives tier 3,
            ' more than 8 hours gives tier 1.
            Select Case anzahlStunden
                Case Is >= 24
                    _vp = DS.Tables(0).Rows(0)("Verpflegungspauschale3")
                    _vpst = DS.Tables(0).Rows(0)("pauschalbesteuert3")
                    _vpdirst = DS.Tables(0).Rows(0)("direktbesteuert3")
                    If DS.Tables(0).Rows.Count = 2 And _vp = 0 Then
                    End If
                ' Exactly 8 hours is not caught here and falls to the branch below.
                Case Is > 8
                    _vp = DS.Tables(0).Rows(0)("Verpflegungspauschale1")
                    _vpst = DS.Tables(0).Rows(0)("pauschalbesteuert1")
                    _vpdirst = DS.Tables(0).Rows(0)("direktbesteuert1")
                    If DS.Tables(0).Rows.Count = 2 And _vp = 0 Then
                    End If
                Case Is <= 8
                    ' With 8 hours or less, tier 1 is still paid on the first or last day of a
                    ' trip that spans several days, unless ReiseArt is 4. For example 3 hours on
                    ' the arrival day of a two-day trip gives tier 1, while 6 hours on a
                    ' single-day trip gives 0.
                    If ReiseForm.ReiseArt.EditValue <> 4 Then
                        ' The comparison uses the editors' DateTime values as they are, time parts
                        ' included.
                        If ((reisetag = CType(ReiseForm.BeginnDatum.EditValue, DateTime)) Or (reisetag = CType(ReiseForm.EndeDatum.EditValue, DateTime))) And Not (CType(ReiseForm.BeginnDatum.EditValue, DateTime) = CType(ReiseForm.EndeDatum.EditValue, DateTime)) Then
                            _vp = DS.Tables(0).Rows(0)("Verpflegungspauschale1")
                            _vpst = DS.Tables(0).Rows(0)("pauschalbesteuert1")
                            _vpdirst = DS.Tables(0).Rows(0)("direktbesteuert1")
                            If DS.Tables(0).Rows.Count = 2 And _vp = 0 Then
                            End If
                        Else
                            _vp = 0
                            _vpst = 0
                            _vpdirst = 0
                        End If
                    Else
                        _vp = 0
                        _vpst = 0
                        _vpdirst = 0
                    End If
                Case Else
                    _vp = 0
                    _vpst = 0
                    _vpdirst = 0
            End Select
        End If
    End Sub
    'Arten von Summenberechnen NACH Status geteilt
    Public Function berechneFahrtkosten(ByRef reiseID As Object, Optional ByRef nurOffiziellePauschalen As Boolean = False) As Decimal
        ' Mileage cost for the trip on ReiseForm: kmPauschale times kmDienstlich plus the
        ' per-passenger surcharge times passenger-kilometres. Example: 0.30 × 200 km plus 0.02 ×
        ' 250 passenger-km gives 60 + 5 = 65. The result is 0 when reiseID is DBNull, when the
        ' vehicle conditions fail, or when no rate row exists.
        Try
            berechneFahrtkosten = 0
            If IsDBNull(reiseID) Then Exit Try

            Dim sqlStr As String
            Dim aufschlagProMitfahrer As Double
            With ReiseForm
                ' Computed only when rgFahrzeug is 0, ReiseArt is not 3, a Fahrzeugart is entered
                ' and kmDienstlich is above 0.
                If (.rgFahrzeug.EditValue = 0 _
                    And .ReiseArt.EditValue <> 3) _
                    AndAlso (Not .Fahrzeugart.Text = "" _
                    And .kmDienstlich.Text > 0) _
                     Then
                    'Anzahl Mitfahrer aufsummieren
                    sqlStr = "ReiseID=" & reiseID
                    ' Passenger-kilometres are the sum of AnzahlMitfahrer × AnzahlKM over all
                    ' rows, with DBNull as 0; rows 2 × 100 and 1 × 50 give 250.
                    Dim drMitfahrer() As System.Data.DataRow = DBDaten.DSReisen_Mitfahrer.Tables(0).Select(sqlStr)
                    For Each rowMitfahrer As DataRow In drMitfahrer
                        aufschlagProMitfahrer = aufschlagProMitfahrer + _
                            (IIf(IsDBNull(rowMitfahrer("AnzahlMitfahrer")), 0, rowMitfahrer("AnzahlMitfahrer")) * _
                            IIf(IsDBNull(rowMitfahrer("AnzahlKM")), 0, rowMitfahrer("AnzahlKM")))
                    Next
                    Dim _dsFahrtKost As New DataSet
                    Dim drFK(),
                        drPSCH() As System.Data.DataRow
                    ' With nurOffiziellePauschalen only the FK table supplies rates; the rate must
                    ' be valid on EndeDatum and match the vehicle type.
                    If nurOffiziellePauschalen Then
                        _dsFahrtKost.Clear()
                        drPSCH = DBDaten.DSPauschalen.Tables("FK").Select("Fahrzeugart='" & .Fahrzeugart.Text & "' AND '" & CType(.EndeDatum.EditValue, DateTime).ToShortDateString & "' >= gültigAb", "gültigAb DESC")
                        Dim dtVPfinal As DataTable = DBDaten.DSPauschalen.Tables("FK").Clone
                        For Each rowPSCH As DataRow In drPSCH
                            dtVPfinal.ImportRow(rowPSCH)
                        Next
                        _dsFahrtKost.Tables.Add(dtVPfinal)
                    Else
                        _dsFahrtKost.Clear()
                        ' Own mileage rates for this vehicle type, newest valid first.
                        drFK = DBDaten.DSFahrtKostenpsch_FI.Tables(0).Select("Fahrzeugart='" & .Fahrzeugart.Text & "' AND '" & CType(.EndeDatum.EditValue, DateTime).ToShortDateString & "' >= gültigAb", "gültigAb DESC")
                        Dim dtVPfinal As DataTable = DBDaten.DSFahrtKostenpsch_FI.Tables(0).Clone
                        For Each rowFK As DataRow In drFK
                            dtVPfinal.ImportRow(rowFK)
                        Next
                        'als Fallback vom Finanzamt holen
                        drPSCH = DBDaten.DSPauschalen.Tables("FK").Select("Fahrzeugart='" & .Fahrzeugart.Text & "' AND '" & CType(.EndeDatum.EditValue, DateTime).ToShortDateString & "' >= gültigAb", "gültigAb DESC")
                        For Each rowPSCH As DataRow In drPSCH
                            'nur ergänzen, wenn es die Fahrzeugart nicht gibt
                            Dim _FahrzeugArtSelect() As System.Data.DataRow = dtVPfinal.Select("Fahrzeugart = '" & rowPSCH("Fahrzeugart") & "'")
                            If _FahrzeugArtSelect.Length = 0 Then
                                dtVPfinal.ImportRow(rowPSCH)
                            End If
                        Next
                        _dsFahrtKost.Tables.Add(dtVPfinal)
                    End If
                    ' Row 0 is the newest valid rate of the source that supplied rows; DBNull rate
                    ' columns count as 0.
                    If _dsFahrtKost.Tables(0).Rows.Count > 0 Then
                        berechneFahrtkosten = (IIf(IsDBNull(_dsFahrtKost.Tables(0).Rows(0)("kmPauschale")), 0, _dsFahrtKost.Tables(0).Rows(0)("kmPauschale")) * CDbl(.kmDienstlich.Text)) _
                            + (IIf(IsDBNull(_dsFahrtKost.Tables(0).Rows(0)("AufschlagProMitgenommenerPerson")), 0, _dsFahrtKost.Tables(0).Rows(0)("AufschlagProMitgenommenerPerson")) * aufschlagProMitfahrer)
                    End If
                End If
            End With
        Catch ex As Exception
            XtraMessageBox.Show(ex.ToString, ex.Source)
        End Try
    End Function
    ''' <summary>
    ''' Sum of meal allowances over all day rows of the trip in DSReisen_Pauschalen: the
    ''' VerpflegungPauschalbesteuert column when Sachbezug is set, otherwise Verpflegungspauschale.
    ''' It returns 0 for ReiseArt 3 and when the trip has no day rows.
    ''' </summary>
    Public Function berechneVerpflegung(ByRef reiseID As Object, Optional ByRef Sachbezug As Boolean = False) As Decimal
        Try
            berechneVerpflegung = 0
            If IsDBNull(reiseID) Or ReiseForm.ReiseArt.EditValue = 3 Then Exit Try
            Dim verpflegungSumme As Decimal
            Dim sqlStr As String
            Dim _ds As DataSet
            If Sachbezug = True Then
                _ds = New DataSet
                _ds.Clear()
                sqlStr = "Reiseid = " & reiseID
                Dim dr() As System.Data.DataRow = DBDaten.DSReisen_Pauschalen.Tables(0).Select(sqlStr, "")
                Dim dt2 As DataTable = DBDaten.DSReisen_Pauschalen.Tables(0).Clone
                Dim row As DataRow
                For Each row In dr
                    dt2.ImportRow(row)
                    ' The rows are copied into dt2 only so the row count can be checked
                    ' afterwards; the sum is built in the same pass.
                    verpflegungSumme = verpflegungSumme + row("VerpflegungPauschalbesteuert")
                Next
                _ds.Tables.Add(dt2)
            Else
                _ds = New DataSet
                _ds.Clear()
                sqlStr = "Reiseid = " & reiseID
                Dim dr() As System.Data.DataRow = DBDaten.DSReisen_Pauschalen.Tables(0).Select(sqlStr, "")
                Dim dt2 As DataTable = DBDaten.DSReisen_Pauschalen.Tables(0).Clone
                Dim row As DataRow
                For Each row In dr
                    dt2.ImportRow(row)
                    verpflegungSumme = verpflegungSumme + row("Verpflegungspauschale")
                Next
                _ds.Tables.Add(dt2)
            End If

            If _ds.Tables(0).Rows.Count > 0 Then

                berechneVerpflegung = IIf(IsDBNull(verpflegungSumme), 0, verpflegungSumme)
            End If
        Catch ex As Exception
            XtraMessageBox.Show(ex.ToString, ex.Source)
        End Try
    End Function
    ''' <summary>
    ''' Sum of VerpflegungDirektbesteuert over the trip's day rows; 0 for ReiseArt 3 or when there
    ''' are no rows.
    ''' </summary>
    Public Function berechneVerpflegungDirektbesteuert(ByRef reiseID As Object) As Decimal
        Try
            berechneVerpflegungDirektbesteuert = 0
            If IsDBNull(reiseID) Or ReiseForm.ReiseArt.EditValue = 3 Then Exit Try
            Dim verpflegungSumme As Decimal
            Dim sqlStr As String
            Dim _ds As New DataSet
            _ds.Clear()
            sqlStr = "Reiseid = " & reiseID
            Dim dr() As System.Data.DataRow = DBDaten.DSReisen_Pauschalen.Tables(0).Select(sqlStr, "")
            Dim dt2 As DataTable = DBDaten.DSReisen_Pauschalen.Tables(0).Clone
            Dim row As DataRow
            For Each row In dr
                dt2.ImportRow(row)
                verpflegungSumme = verpflegungSumme + row("VerpflegungDirektbesteuert")
            Next
            _ds.Tables.Add(dt2)

            If _ds.Tables(0).Rows.Count > 0 Then

                berechneVerpflegungDirektbesteuert = IIf(IsDBNull(verpflegungSumme), 0, verpflegungSumme)
            End If
        Catch ex As Exception
            XtraMessageBox.Show(ex.ToString, ex.Source)
        End Try
    End Function
    ''' <summary>
    ''' Net meal allowance of the trip: for each day row Verpflegungspauschale minus
    ''' VerpflPauschKuerzung, with DBNull reduction as 0. Example: a day of 24 with reduction 14.40
    ''' and a day of 12 with none give 9.60 + 12 = 21.60. Unlike berechneVerpflegung there is no
    ''' ReiseArt check.
    ''' </summary>
    Public Function berechneVerpflegungGesamt(ByRef reiseID As Object) As Decimal
        Try
            Dim _ds As New DataSet
            Dim verpflegungSumme As Decimal
            _ds.Clear()
            If IsDBNull(reiseID) Then Exit Try
            Dim sqlStr As String = "ReiseID = " & reiseID
            Dim dr() As System.Data.DataRow = DBDaten.DSReisen_Pauschalen.Tables(0).Select(sqlStr, "")
            Dim dt2 As DataTable = DBDaten.DSReisen_Pauschalen.Tables(0).Clone
            Dim row As DataRow
            For Each row In dr
                dt2.ImportRow(row)
                verpflegungSumme = verpflegungSumme + (row("Verpflegungspauschale") - IIf(IsDBNull(row("VerpflPauschKuerzung")), 0, row("VerpflPauschKuerzung")))
            Next
            _ds.Tables.Add(dt2)
            If _ds.Tables(0).Rows.Count > 0 Then
                berechneVerpflegungGesamt = IIf(IsDBNull(verpflegungSumme), 0, verpflegungSumme)
            End If
        Catch ex As Exception
            XtraMessageBox.Show(ex.ToString, ex.Source)
        End Try
    End Function

    ''' <summary>
    ''' Sum of overnight allowances over the trip's day rows where inaktiv is False. The official
    ''' column is used when nurOffiziellePauschalen is set, otherwise Übernachtungspauschale. It
    ''' returns 0 when rgStatus is 1 together with ReiseArt 1, or when ReiseArt is 3.
    ''' </summary>
    Public Function berechneÜbernachtung(ByRef reiseID As Object, Optional ByRef nurOffiziellePauschalen As Boolean = False) As Decimal
        Try
            berechneÜbernachtung = 0
            If IsDBNull(reiseID) _
                Or (ReiseForm.rgStatus.EditValue = 1 And ReiseForm.ReiseArt.EditValue = 1) _
                Or ReiseForm.ReiseArt.EditValue = 3 Then Exit Try
            Dim _ds As New DataSet
            Dim übernachtungSumme As Decimal
            _ds.Clear()
            Dim sqlStr As String
            If nurOffiziellePauschalen Then
                ' Both branches filter the same rows; they differ only in the column that is
                ' summed.
                sqlStr = "inaktiv = False and Reiseid = " & reiseID
                Dim dr() As System.Data.DataRow = DBDaten.DSReisen_Pauschalen.Tables(0).Select(sqlStr, "")
                Dim dt2 As DataTable = DBDaten.DSReisen_Pauschalen.Tables(0).Clone
                Dim row As DataRow
                For Each row In dr
                    dt2.ImportRow(row)
                    übernachtungSumme = übernachtungSumme + row("ÜbernachtungspauschaleOffiziell")
                Next
                _ds.Tables.Add(dt2)
            Else
                sqlStr = "inaktiv = False and Reiseid = " & reiseID
                Dim dr() As System.Data.DataRow = DBDaten.DSReisen_Pauschalen.Tables(0).Select(sqlStr, "")
                Dim dt2 As DataTable = DBDaten.DSReisen_Pauschalen.Tables(0).Clone
                Dim row As DataRow
                For Each row In dr
                    dt2.ImportRow(row)
                    übernachtungSumme = übernachtungSumme + row("Übernachtungspauschale")
                Next
                _ds.Tables.Add(dt2)
            End If
            If _ds.Tables(0).Rows.Count > 0 Then

                berechneÜbernachtung = IIf(IsDBNull(übernachtungSumme), 0, übernachtungSumme)
            End If
        Catch ex As Exception
            XtraMessageBox.Show(ex.ToString, ex.Source)
        End Try
    End Function
    ''' <summary>
    ''' Sum of VerpflPauschKuerzung over the trip's day rows with DBNull as 0; 0 when bVor2014 is
    ''' set or ReiseArt is 3.
    ''' </summary>
    Public Function berechneVerpflKuerzung(ByRef reiseID As Object, ByVal bVor2014 As Boolean) As Decimal
        Try
            berechneVerpflKuerzung = 0
            If IsDBNull(reiseID) Or ReiseForm.ReiseArt.EditValue = 3 Or bVor2014 Then Exit Try
            Dim _ds As New DataSet
            Dim übernachtungSumme As Decimal
            _ds.Clear()
            Dim sqlStr As String
            sqlStr = "Reiseid = " & reiseID
            Dim dr() As System.Data.DataRow = DBDaten.DSReisen_Pauschalen.Tables(0).Select(sqlStr, "")
            Dim dt2 As DataTable = DBDaten.DSReisen_Pauschalen.Tables(0).Clone
            Dim row As DataRow
            For Each row In dr
                dt2.ImportRow(row)
                übernachtungSumme = übernachtungSumme + IIf(IsDBNull(row("VerpflPauschKuerzung")), 0, row("VerpflPauschKuerzung"))
            Next
            _ds.Tables.Add(dt2)

            If _ds.Tables(0).Rows.Count > 0 Then

                berechneVerpflKuerzung = IIf(IsDBNull(übernachtungSumme), 0, übernachtungSumme)
            End If
        Catch ex As Exception
            XtraMessageBox.Show(ex.ToString, ex.Source)
        End Try
    End Function
    ''' <summary>
    ''' Receipt total of the trip. With dienstlich set, the database sums BetragBrutto of
    ''' ReisenBelege whose payment type is marked dienstlich in Zahlungsarten; otherwise all receipt
    ''' rows in DSReisen_Belege are summed in memory.
    ''' </summary>
    Public Function berechneBelege(ByRef reiseID As Object, Optional ByRef dienstlich As Boolean = False) As Decimal
        Try
            berechneBelege = 0
            If IsDBNull(reiseID) Then Exit Try
            Dim summe As Decimal
            Dim _ds As DataSet
            If dienstlich Then
                _ds = New DataSet
                _ds.Clear()
                ' A SUM query yields one row even when nothing matches, with SummeBelege as NULL,
                ' which becomes 0 here.
                _ds = DBDaten.CreateDS(Daten.ConnReisen, "SELECT Sum(BetragBrutto) AS SummeBelege FROM Zahlungsarten INNER JOIN ReisenBelege ON Zahlungsarten.Zahlungsart = ReisenBelege.Zahlung WHERE ReisenBelege.ReiseID=" & CLng(reiseID) & " AND Zahlungsarten.dienstlich=True;")
                summe = IIf(IsDBNull(_ds.Tables(0).Rows(0)("SummeBelege")), 0, _ds.Tables(0).Rows(0)("SummeBelege"))
            Else
                _ds = New DataSet
                _ds.Clear()
                Dim sqlStr As String = "Reiseid = " & reiseID
                ' In-memory path: every receipt row of the trip counts, whatever its payment type.
                Dim dr() As System.Data.DataRow = DBDaten.DSReisen_Belege.Tables(0).Select(sqlStr, "")
                Dim dt2 As DataTable = DBDaten.DSReisen_Belege.Tables(0).Clone
                Dim row As DataRow
                For Each row In dr
                    dt2.ImportRow(row)
                    summe = summe + row("BetragBrutto")
                Next
                _ds.Tables.Add(dt2)
            End If
            If _ds.Tables(0).Rows.Count > 0 Then

                berechneBelege = IIf(IsDBNull(summe), 0, summe)
            End If
        Catch ex As Exception
            XtraMessageBox.Show(ex.ToString, ex.Source)
        End Try

    End Function
    ''' <summary>
    ''' Sum of AbzugFrühstück plus AbzugSonstiges over all receipt rows of the trip; 0 when there
    ''' are none.
    ''' </summary>
    Public Function berechneAbzüge(ByRef reiseID As Object) As Decimal
        Try
            berechneAbzüge = 0
            If IsDBNull(reiseID) Then Exit Try
            Dim _ds As New DataSet
            Dim summe As Decimal
            _ds.Clear()
            Dim sqlStr As String = "Reiseid = " & reiseID
            Dim dr() As System.Data.DataRow = DBDaten.DSReisen_Belege.Tables(0).Select(sqlStr, "")
            Dim dt2 As DataTable = DBDaten.DSReisen_Belege.Tables(0).Clone
            Dim row As DataRow
            For Each row In dr
                dt2.ImportRow(row)
                summe = summe + (row("AbzugFrühstück") + row("AbzugSonstiges"))
            Next
            _ds.Tables.Add(dt2)
            If _ds.Tables(0).Rows.Count > 0 Then
                berechneAbzüge = IIf(IsDBNull(summe), 0, summe)
            End If
        Catch ex As Exception
            XtraMessageBox.Show(ex.ToString, ex.Source)
        End Try

    End Function
    ''' <summary>
    ''' Value of meals already settled (verrechnet = True): Frühstück, Mittagessen and Abendessen
    ''' summed over the trip's Beköst rows; 0 when rgStatus is 1.
    ''' </summary>
    Public Function berechneSachbezüge(ByRef reiseID As Object) As Decimal
        Try
            berechneSachbezüge = 0
            If IsDBNull(reiseID) Or ReiseForm.rgStatus.EditValue = 1 Then Exit Try
            Dim _ds As New DataSet
            Dim summe As Decimal
            _ds.Clear()
            Dim sqlStr As String = "verrechnet=True AND Reiseid = " & reiseID
            Dim dr() As System.Data.DataRow = DBDaten.DSReisen_Beköst.Tables(0).Select(sqlStr, "")
            Dim dt2 As DataTable = DBDaten.DSReisen_Beköst.Tables(0).Clone
            Dim row As DataRow
            For Each row In dr
                dt2.ImportRow(row)
                summe = summe + (row("Frühstück") + row("Mittagessen") + row("Abendessen"))
            Next
            _ds.Tables.Add(dt2)
            If _ds.Tables(0).Rows.Count > 0 Then
                berechneSachbezüge = IIf(IsDBNull(summe), 0, summe)
            End If
        Catch ex As Exception
            XtraMessageBox.Show(ex.ToString, ex.Source)
        End Try
    End Function
    ''' <summary>
    ''' Taxable benefit of the trip, built from parts that each add only when positive. The first
    ''' part is unsettled meal values, counted only when rgStatus is not 1 and bVor2014 is set. Next
    ''' come mileage money above the official amount and the flat-taxed and directly taxed meal
    ''' amounts of the trip row. Last is overnight money above the official amount. Example:
    ''' Kilometergeld 80 vs 60, Übernachtung 100 vs 80 and 5 flat-taxed give 20 + 5 + 20 = 45.
    ''' </summary>
    Public Function berechneGeldwertenVorteil(ByRef reiseID As Object, ByVal bVor2014 As Boolean) As Decimal
        Try
            berechneGeldwertenVorteil = 0
            If IsDBNull(reiseID) Then Exit Try
            If ReiseForm.rgStatus.EditValue <> 1 Then
                Dim summe As Decimal
                Dim _ds As New DataSet
                _ds.Clear()
                Dim sqlStr As String = "verrechnet=False AND Reiseid = " & reiseID
                Dim dr() As System.Data.DataRow = DBDaten.DSReisen_Beköst.Tables(0).Select(sqlStr, "")
                Dim dt2 As DataTable = DBDaten.DSReisen_Beköst.Tables(0).Clone
                Dim row As DataRow
                For Each row In dr
                    dt2.ImportRow(row)
                    summe = summe + (row("Frühstück") + row("Mittagessen") + row("Abendessen"))
                Next
                _ds.Tables.Add(dt2)
                ' When bVor2014 is false the unsettled meal values do not count.
                If Not bVor2014 Then
                    summe = Decimal.Zero
                End If
                If _ds.Tables(0).Rows.Count > 0 Then
                    berechneGeldwertenVorteil = IIf(IsDBNull(summe), 0, summe)
                End If
            End If
            Dim _dx As New DataSet
            _dx.Clear()
            Dim sqlStr2 As String = "Reiseid = " & reiseID
            Dim drx() As System.Data.DataRow = DBDaten.DSReisen.Tables(0).Select(sqlStr2, "")
            Dim dt3 As DataTable = DBDaten.DSReisen.Tables(0).Clone
            Dim rowx As DataRow
            Dim summeKlein As Decimal
            Dim summeUA As Decimal
            ' Differences are summed over the trip rows with DBNull as 0; a negative total is left
            ' out by the checks below.
            For Each rowx In drx
                dt3.ImportRow(rowx)

                summeKlein = summeKlein + (IIf(Not IsDBNull(rowx("Kilometergeld")), rowx("Kilometergeld"), 0) - IIf(Not IsDBNull(rowx("KilometergeldOffiziell")), rowx("KilometergeldOffiziell"), 0))
                summeUA = summeUA + (IIf(Not IsDBNull(rowx("Übernachtung")), rowx("Übernachtung"), 0) - IIf(Not IsDBNull(rowx("ÜbernachtungOffiziell")), rowx("ÜbernachtungOffiziell"), 0))
            Next
            _dx.Tables.Add(dt3)
            If summeKlein > 0 Then
                berechneGeldwertenVorteil = berechneGeldwertenVorteil + summeKlein
            End If
            ' Rows(0) needs the trip row in DSReisen; without it the exception is caught and the
            ' value accumulated so far is returned.
            If CDec(IIf(Not IsDBNull(_dx.Tables(0).Rows(0)("verpflegungPauschalbesteuert")), _dx.Tables(0).Rows(0)("verpflegungPauschalbesteuert"), 0)) > 0 Then
                berechneGeldwertenVorteil += CDec(_dx.Tables(0).Rows(0)("verpflegungPauschalbesteuert"))
            End If
            If CDec(IIf(Not IsDBNull(_dx.Tables(0).Rows(0)("VerpflegungDirektbesteuert")), _dx.Tables(0).Rows(0)("VerpflegungDirektbesteuert"), 0)) > 0 Then
                berechneGeldwertenVorteil += CDec(_dx.Tables(0).Rows(0)("VerpflegungDirektbesteuert"))
            End If
            If summeUA > 0 Then
                berechneGeldwertenVorteil = berechneGeldwertenVorteil + summeUA
            End If
        Catch ex As Exception
            XtraMessageBox.Show(ex.ToString, ex.Source)
        End Try
    End Function
    ''' <summary>
    ''' Sum of BetragBrutto over the trip's advance payments; 0 when there are none.
    ''' </summary>
    Public Function berechneVorschuss(ByRef reiseID As Object) As Decimal
        Try
            berechneVorschuss = 0
            If IsDBNull(reiseID) Then Exit Try
            Dim _ds As New DataSet
            Dim summe As Decimal
            _ds.Clear()
            Dim sqlStr As String = "Reiseid = " & reiseID
            Dim dr() As System.Data.DataRow = DBDaten.DSReisen_Vorschüsse.Tables(0).Select(sqlStr, "")
            Dim dt2 As DataTable = DBDaten.DSReisen_Vorschüsse.Tables(0).Clone
            Dim row As DataRow
            For Each row In dr
                dt2.ImportRow(row)
                summe = summe + row("BetragBrutto")
            Next
            _ds.Tables.Add(dt2)
            If _ds.Tables(0).Rows.Count > 0 Then

                berechneVorschuss = IIf(IsDBNull(summe), 0, summe)
            End If
        Catch ex As Exception
            XtraMessageBox.Show(ex.ToString, ex.Source)
        End Try
    End Function
    ''' <summary>
    ''' Meal values from the newest PSCHBEK row valid on reisetag, for all countries alike; all
    ''' three are 0 when no row is valid yet.
    ''' </summary>
    Public Sub berechneBeköstigung(ByVal reisetag As DateTime, ByRef Frühstück As Decimal, ByRef Mittagessen As Decimal, ByRef Abendessen As Decimal)
        Try
            Dim _ds As New DataSet
            _ds.Clear()
            Dim drPSCHBEK() As System.Data.DataRow
            ' Every valid row is imported, but the descending sort makes row 0 the current one.
            drPSCHBEK = DBDaten.DSPauschalen.Tables("PSCHBEK").Select("'" & reisetag & "'  >= gültigAb", "gültigAb DESC")
            Dim _dt As DataTable = DBDaten.DSPauschalen.Tables("PSCHBEK").Clone
            For Each row As DataRow In drPSCHBEK
                _dt.ImportRow(row)
            Next
            _ds.Tables.Add(_dt)
            With _ds.Tables(0)
                If .Rows.Count > 0 Then
                    Frühstück = .Rows(0)("Frühstück")
                    Mittagessen = .Rows(0)("Mittagessen")
                    Abendessen = .Rows(0)("Abendessen")
                Else
                    Frühstück = 0
                    Mittagessen = 0
                    Abendessen = 0
                End If
            End With
        Catch ex As Exception
            XtraMessageBox.Show(ex.ToString, ex.Source)
        End Try

    End Sub
End Module
