' Brings the Pauschalen database up to the 6.0.25 data level. It adds a Kosovo row and several
' "Vereinigte Staaten" city rows to Länder, each with a matching Pauschalen row, renames three
' existing Länder rows, copies every Pauschalen row of the older validity date to the newer one
' with revised values for the listed names, and adds one [Pauschalen Beköstigung] row. One
' Boolean, res, runs through the whole method: each statement runs only while every earlier one
' succeeded, and its final value is returned. If a Kosovo row already exists, nothing is written
' and True is returned. After each Länder insert, the connection is reopened and the new row is
' read back until it appears, because its LandID is needed for the Pauschalen insert that follows.
Imports System.io
Imports System.data.oleDb
Imports System.Data.Odbc
Imports System.Data.SqlClient
Imports System.Security.cryptography
Imports ADODB
Imports Microsoft.Win32
Imports DevExpress.XtraEditors
Imports System.Net.Mail
Imports System.Data.SqlDbType
Imports DevExpress.XtraEditors.Controls


Partial Public Class Setup

#Region "Version 6"


	''' <summary>
	''' Returns True when every statement succeeded or the Kosovo row was already present. Returns
	''' False when a statement reported failure or an exception was caught.
	''' </summary>
	Private Function Update_6_0_25(ByRef conn As System.Data.OleDb.OleDbConnection) As Boolean
		' Sets cSetVers to the step text, then processes pending window messages so the UI can
		' update before the long sequence of database calls starts.
		cSetVers = "Update 6.0.25..."
		Application.DoEvents()
		Cursor.Current = Cursors.WaitCursor

		' Builds the provider and Jet password part of the connection string once; every open and
		' every CreateDS call below appends Daten.PhysPauschalen to this same prefix.
		Dim pwdStr As String = "Provider=" & DBProvider & ";Jet OLEDB:Database Password=DB_PASSWORD;Data Source="

		Dim cnnBase As New OleDbConnection
		cnnBase.ConnectionString = pwdStr & Daten.PhysPauschalen

		' Open is outside the Try, so if it fails the exception goes to the caller: no message box
		' appears and the Finally block does not run.
		cnnBase.Open()
		Try
			Dim comUpdate As New OleDbCommand

			Dim sQuery As String = ""
			Dim row As DataRow
			Dim res As Boolean
			' ds is replaced after each block; it is cleared and disposed first, so no result from
			' an earlier query is read by a later step.
			Dim ds As New DataSet

			comUpdate.Connection = cnnBase
			' The Kosovo row serves as the marker for this update. Its absence is the only thing
			' that decides whether all of the following writes run.
			sQuery = "SELECT * FROM Länder WHERE Name = 'Kosovo'"
			ds = CreateDS(pwdStr & Daten.PhysPauschalen, sQuery)
			' An empty result means the update has not been applied yet. Otherwise the Else branch
			' sets res to True and returns without writing anything, so running the update a
			' second time changes nothing.
			If ds.Tables(0).Rows.Count = 0 Then
				ds.Clear()
				ds.Dispose()
				ds = New DataSet
				' Kosovo gets the currency values 'EUR' and 'Euro'. The city rows added later get
				' empty strings in the same three columns.
				sQuery = "INSERT INTO Länder (Name, WaeISOCode, Waehrung, LandISO2) VALUES ('Kosovo', 'EUR', 'Euro', '')"
				comUpdate.CommandText = sQuery
				' comExecute's Boolean result is stored in res, and every later step is wrapped in
				' "If res = True", so the first failure skips all remaining statements.
				res = comExecute(comUpdate)
				If res = True Then
					sQuery = "SELECT * FROM Länder WHERE Name = 'Kosovo'"
					' Repeats until the SELECT returns the inserted row. Each pass closes cnnBase,
					' opens a new connection and builds a new comUpdate on it. The loop has no
					' pass limit, so the method waits here until the row is visible.
					Do
						cnnBase.Close()
						cnnBase = New OleDbConnection
						cnnBase.ConnectionString = pwdStr & Daten.PhysPauschalen
						cnnBase.Open()
						' The command must be rebuilt because the old one is bound to the
						' connection closed above; the INSERT after the loop runs on this new
						' command and connection.
						comUpdate.Dispose()
						comUpdate = New OleDbCommand
						comUpdate.Connection = cnnBase
						' CreateDS receives the full connection string rather than cnnBase, so the
						' read-back goes through whatever connection CreateDS opens.
						ds = CreateDS(pwdStr & Daten.PhysPauschalen, sQuery)
					Loop Until ds.Tables(0).Rows.Count <> 0

					' Every Pauschalen insert in this method lists the same nine columns in the
					' same order: date, LandID, Verpflegungspauschale1 to 3,
					' Übernachtungspauschale, Verpflegungspauschale4 and 5, AbzugFrühstück.
					sQuery = "INSERT INTO Pauschalen (gültigAb, LandID, Verpflegungspauschale1, Verpflegungspauschale2, Verpflegungspauschale3,"
					sQuery = sQuery & " Übernachtungspauschale, Verpflegungspauschale4, Verpflegungspauschale5, AbzugFrühstück)"
					sQuery = sQuery & " VALUES (#1/1/2012#, "
					' The LandID is taken from the first row of the read-back, which is the row
					' just inserted, and joined into the SQL text as a number.
					sQuery = sQuery & ds.Tables(0).Rows(0).Item("LandID") & ", "
					' For Kosovo this gives Verpflegungspauschale1 = 9, Verpflegungspauschale2 =
					' 17, Verpflegungspauschale3 = 26 and Übernachtungspauschale = 65, each passed
					' through toDecDBString for database formatting.
					sQuery = sQuery & toDecDBString(9) & ", "
					sQuery = sQuery & toDecDBString(17) & ", "
					sQuery = sQuery & toDecDBString(26) & ", "
					sQuery = sQuery & toDecDBString(65) & ", "
					' Verpflegungspauschale4 and 5 are written as literal zeros, and
					' AbzugFrühstück is set to 0.2 on the next line.
					sQuery = sQuery & "0, 0,"
					sQuery = sQuery & toDecDBString(0.2) & ")"
					comUpdate.CommandText = sQuery
					res = comExecute(comUpdate)
				End If
				' Throws away the Kosovo read-back before the rename steps, so the next block
				' starts with an empty DataSet.
				ds.Clear()
				ds.Dispose()
				ds = New DataSet
				If res = True Then
					' Renames by fixed LandID rather than by name. These renames must run before
					' the copy loop below, because its Select Case matches the new "Vereinigte
					' Staaten - ..." names.
					sQuery = "UPDATE Länder SET Name = 'Vereinigte Staaten - Boston' WHERE LandID = 207"
					comUpdate.CommandText = sQuery
					res = comExecute(comUpdate)
				End If
				If res = True Then
					sQuery = "UPDATE Länder SET Name = 'Vereinigte Staaten - Miami' WHERE LandID = 208"
					comUpdate.CommandText = sQuery
					res = comExecute(comUpdate)
				End If
				If res = True Then
					sQuery = "UPDATE Länder SET Name = 'Vereinigte Staaten - New York City' WHERE LandID = 210"
					comUpdate.CommandText = sQuery
					res = comExecute(comUpdate)
				End If
				If res = True Then
					' Each new city follows the same three steps as Kosovo: insert into Länder,
					' read back until visible, then insert its Pauschalen row.
					sQuery = "INSERT INTO Länder (Name, WaeISOCode, Waehrung, LandISO2) VALUES ('Vereinigte Staaten - Atlanta', '', '', '')"
					comUpdate.CommandText = sQuery
					res = comExecute(comUpdate)
				End If
				If res = True Then
					sQuery = "SELECT * FROM Länder WHERE Name = 'Vereinigte Staaten - Atlanta'"
					' Same read-back loop as for Kosovo. The SELECT now matches the Atlanta name,
					' so the LandID used below belongs to that row.
					Do
						cnnBase.Close()
						cnnBase = New OleDbConnection
						cnnBase.ConnectionString = pwdStr & Daten.PhysPauschalen
						cnnBase.Open()
						comUpdate.Dispose()
						comUpdate = New OleDbCommand
						comUpdate.Connection = cnnBase
						ds = CreateDS(pwdStr & Daten.PhysPauschalen, sQuery)
					Loop Until ds.Tables(0).Rows.Count <> 0

					sQuery = "INSERT INTO Pauschalen (gültigAb, LandID, Verpflegungspauschale1, Verpflegungspauschale2, Verpflegungspauschale3,"
					sQuery = sQuery & " Übernachtungspauschale, Verpflegungspauschale4, Verpflegungspauschale5, AbzugFrühstück)"
					sQuery = sQuery & " VALUES (#1/1/2012#, "
					sQuery = sQuery & ds.Tables(0).Rows(0).Item("LandID") & ", "
					' For Atlanta the four varying columns become 14, 27, 40 and 115. The two
					' zeros and 0.2 follow as in the Kosovo insert.
					sQuery = sQuery & toDecDBString(14) & ", "
					sQuery = sQuery & toDecDBString(27) & ", "
					sQuery = sQuery & toDecDBString(40) & ", "
					sQuery = sQuery & toDecDBString(115) & ", "
					sQuery = sQuery & "0, 0,"
					sQuery = sQuery & toDecDBString(0.2) & ")"
					comUpdate.CommandText = sQuery
					res = comExecute(comUpdate)
				End If
				' Clears the Atlanta read-back, so the Chicago block reads only its own row.
				ds.Clear()
				ds.Dispose()
				ds = New DataSet
				If res = True Then
					' The new city rows inserted here and below only ever receive a row with the
					' newer date. The copy loop selects only rows with the older date, so these
					' cities get no second row.
					sQuery = "INSERT INTO Länder (Name, WaeISOCode, Waehrung, LandISO2) VALUES ('Vereinigte Staaten - Chicago', '', '', '')"
					comUpdate.CommandText = sQuery
					res = comExecute(comUpdate)
				End If
				If res = True Then
					sQuery = "SELECT * FROM Länder WHERE Name = 'Vereinigte Staaten - Chicago'"
					Do
						cnnBase.Close()
						cnnBase = New OleDbConnection
						cnnBase.ConnectionString = pwdStr & Daten.PhysPauschalen
						cnnBase.Open()
						comUpdate.Dispose()
						comUpdate = New OleDbCommand
						comUpdate.Connection = cnnBase
						ds = CreateDS(pwdStr & Daten.PhysPauschalen, sQuery)
					Loop Until ds.Tables(0).Rows.Count <> 0

					sQuery = "INSERT INTO Pauschalen (gültigAb, LandID, Verpflegungspauschale1, Verpflegungspauschale2, Verpflegungspauschale3,"
					sQuery = sQuery & " Übernachtungspauschale, Verpflegungspauschale4, Verpflegungspauschale5, AbzugFrühstück)"
					sQuery = sQuery & " VALUES (#1/1/2012#, "
					sQuery = sQuery & ds.Tables(0).Rows(0).Item("LandID") & ", "
					sQuery = sQuery & toDecDBString(15) & ", "
					sQuery = sQuery & toDecDBString(29) & ", "
					sQuery = sQuery & toDecDBString(44) & ", "
					sQuery = sQuery & toDecDBString(95) & ", "
					sQuery = sQuery & "0, 0,"
					sQuery = sQuery & toDecDBString(0.2) & ")"
					comUpdate.CommandText = sQuery
					res = comExecute(comUpdate)
				End If
				ds.Clear()
				ds.Dispose()
				ds = New DataSet
				If res = True Then
					' The name is written exactly as shown; the read-back below must use the same
					' spelling, or its loop would never find the row.
					sQuery = "INSERT INTO Länder (Name, WaeISOCode, Waehrung, LandISO2) VALUES ('Vereinigte Staaten - Housten', '', '', '')"
					comUpdate.CommandText = sQuery
					res = comExecute(comUpdate)
				End If
				If res = True Then
					sQuery = "SELECT * FROM Länder WHERE Name = 'Vereinigte Staaten - Housten'"
					Do
						cnnBase.Close()
						cnnBase = New OleDbConnection
						cnnBase.ConnectionString = pwdStr & Daten.PhysPauschalen
						cnnBase.Open()
						comUpdate.Dispose()
						comUpdate = New OleDbCommand
						comUpdate.Connection = cnnBase
						ds = CreateDS(pwdStr & Daten.PhysPauschalen, sQuery)
						' From this block on, the read-back loop also processes window messages on
						' each pass, so the UI keeps responding while it waits.
						Application.DoEvents()
					Loop Until ds.Tables(0).Rows.Count <> 0

					sQuery = "INSERT INTO Pauschalen (gültigAb, LandID, Verpflegungspauschale1, Verpflegungspauschale2, Verpflegungspauschale3,"
					sQuery = sQuery & " Übernachtungspauschale, Verpflegungspauschale4, Verpflegungspauschale5, AbzugFrühstück)"
					sQuery = sQuery & " VALUES (#1/1/2012#, "
					sQuery = sQuery & ds.Tables(0).Rows(0).Item("LandID") & ", "
					sQuery = sQuery & toDecDBString(13) & ", "
					sQuery = sQuery & toDecDBString(25) & ", "
					sQuery = sQuery & toDecDBString(38) & ", "
					sQuery = sQuery & toDecDBString(110) & ", "
					sQuery = sQuery & "0, 0,"
					sQuery = sQuery & toDecDBString(0.2) & ")"
					comUpdate.CommandText = sQuery
					res = comExecute(comUpdate)
				End If
				ds.Clear()
				ds.Dispose()
				ds = New DataSet
				If res = True Then
					' Same insert, read-back and Pauschalen sequence for Los Angeles. Its values
					' 17, 33, 50 and 135 are set in the block below.
					sQuery = "INSERT INTO Länder (Name, WaeISOCode, Waehrung, LandISO2) VALUES ('Vereinigte Staaten - Los Angeles', '', '', '')"
					comUpdate.CommandText = sQuery
					res = comExecute(comUpdate)
				End If
				If res = True Then
					sQuery = "SELECT * FROM Länder WHERE Name = 'Vereinigte Staaten - Los Angeles'"
					Do
						cnnBase.Close()
						cnnBase = New OleDbConnection
						cnnBase.ConnectionString = pwdStr & Daten.PhysPauschalen
						cnnBase.Open()
						comUpdate.Dispose()
						comUpdate = New OleDbCommand
						comUpdate.Connection = cnnBase
						ds = CreateDS(pwdStr & Daten.PhysPauschalen, sQuery)
						Application.DoEvents()
					Loop Until ds.Tables(0).Rows.Count <> 0

					sQuery = "INSERT INTO Pauschalen (gültigAb, LandID, Verpflegungspauschale1, Verpflegungspauschale2, Verpflegungspauschale3,"
					sQuery = sQuery & " Übernachtungspauschale, Verpflegungspauschale4, Verpflegungspauschale5, AbzugFrühstück)"
					sQuery = sQuery & " VALUES (#1/1/2012#, "
					sQuery = sQuery & ds.Tables(0).Rows(0).Item("LandID") & ", "
					sQuery = sQuery & toDecDBString(17) & ", "
					sQuery = sQuery & toDecDBString(33) & ", "
					sQuery = sQuery & toDecDBString(50) & ", "
					sQuery = sQuery & toDecDBString(135) & ", "
					sQuery = sQuery & "0, 0,"
					sQuery = sQuery & toDecDBString(0.2) & ")"
					comUpdate.CommandText = sQuery
					res = comExecute(comUpdate)
				End If
				ds.Clear()
				ds.Dispose()
				ds = New DataSet
				If res = True Then
					' The last new city. After its Pauschalen insert, res decides whether the bulk
					' copy runs at all.
					sQuery = "INSERT INTO Länder (Name, WaeISOCode, Waehrung, LandISO2) VALUES ('Vereinigte Staaten - Washington D.C.', '', '', '')"
					comUpdate.CommandText = sQuery
					res = comExecute(comUpdate)
				End If
				If res = True Then
					sQuery = "SELECT * FROM Länder WHERE Name = 'Vereinigte Staaten - Washington D.C.'"
					Do
						cnnBase.Close()
						cnnBase = New OleDbConnection
						cnnBase.ConnectionString = pwdStr & Daten.PhysPauschalen
						cnnBase.Open()
						comUpdate.Dispose()
						comUpdate = New OleDbCommand
						comUpdate.Connection = cnnBase
						ds = CreateDS(pwdStr & Daten.PhysPauschalen, sQuery)
						Application.DoEvents()
					Loop Until ds.Tables(0).Rows.Count <> 0

					sQuery = "INSERT INTO Pauschalen (gültigAb, LandID, Verpflegungspauschale1, Verpflegungspauschale2, Verpflegungspauschale3,"
					sQuery = sQuery & " Übernachtungspauschale, Verpflegungspauschale4, Verpflegungspauschale5, AbzugFrühstück)"
					sQuery = sQuery & " VALUES (#1/1/2012#, "
					sQuery = sQuery & ds.Tables(0).Rows(0).Item("LandID") & ", "
					sQuery = sQuery & toDecDBString(14) & ", "
					sQuery = sQuery & toDecDBString(27) & ", "
					sQuery = sQuery & toDecDBString(40) & ", "
					' Washington D.C. gets an Übernachtungspauschale of 205, and the other three
					' values match Atlanta's (14, 27, 40).
					sQuery = sQuery & toDecDBString(205) & ", "
					sQuery = sQuery & "0, 0,"
					sQuery = sQuery & toDecDBString(0.2) & ")"
					comUpdate.CommandText = sQuery
					res = comExecute(comUpdate)
				End If
				' Clears the last read-back, so ds can be reused for the copy query below.
				ds.Clear()
				ds.Dispose()
				ds = New DataSet

				If res = True Then
					' Länder.Name is aliased LName so the country name can be read next to all
					' Pauschalen columns of the joined row.
					sQuery = "SELECT Länder.Name as LName,Pauschalen.*"
					sQuery = sQuery & " FROM Pauschalen INNER JOIN Länder ON Pauschalen.LandID = Länder.LandID"
					' Only rows with the older date are copied. Each one produces exactly one new
					' row with the newer date and the same LandID.
					sQuery = sQuery & " WHERE gültigab = #1/1/2010#"
					sQuery = sQuery & " ORDER BY Länder.Name"

					ds = CreateDS(pwdStr & Daten.PhysPauschalen, sQuery)
					' No transaction is used in this method: if an insert fails, Exit For stops
					' the loop, but rows already copied stay in the table and res returns False.
					For Each row In ds.Tables(0).Rows
						sQuery = "INSERT INTO Pauschalen (gültigAb, LandID, Verpflegungspauschale1, Verpflegungspauschale2, Verpflegungspauschale3,"
						sQuery = sQuery & " Übernachtungspauschale, Verpflegungspauschale4, Verpflegungspauschale5, AbzugFrühstück)"
						sQuery = sQuery & " VALUES (#1/1/2012#, "
						' The LandID is carried over from the old row, so the new row belongs to
						' the same Länder entry.
						sQuery = sQuery & row("LandID") & ","

						' Exact string match on the country name. Each listed name replaces the
						' first four values; all other names fall through to Case Else, which
						' copies the old values unchanged.
						Select Case row("LName")
							' Example: an Algerien row gets Verpflegungspauschale1 to 3 = 13, 26,
							' 39 and Übernachtungspauschale = 190. Verpflegungspauschale4, 5 and
							' AbzugFrühstück are still copied from its old row below.
							Case "Algerien"
								sQuery = sQuery & toDecDBString(13) & ", "
								sQuery = sQuery & toDecDBString(26) & ", "
								sQuery = sQuery & toDecDBString(39) & ", "
								sQuery = sQuery & toDecDBString(190) & ", "

							Case "Aserbeidschan"
								sQuery = sQuery & toDecDBString(14) & ", "
								sQuery = sQuery & toDecDBString(27) & ", "
								sQuery = sQuery & toDecDBString(40) & ", "
								sQuery = sQuery & toDecDBString(120) & ", "

							Case "Benin"
								sQuery = sQuery & toDecDBString(14) & ", "
								sQuery = sQuery & toDecDBString(28) & ", "
								sQuery = sQuery & toDecDBString(41) & ", "
								sQuery = sQuery & toDecDBString(90) & ", "

							Case "Bolivien"
								sQuery = sQuery & toDecDBString(8) & ", "
								sQuery = sQuery & toDecDBString(16) & ", "
								sQuery = sQuery & toDecDBString(24) & ", "
								sQuery = sQuery & toDecDBString(70) & ", "

							Case "Brasilien - Brasilia"
								sQuery = sQuery & toDecDBString(18) & ", "
								sQuery = sQuery & toDecDBString(36) & ", "
								sQuery = sQuery & toDecDBString(53) & ", "
								sQuery = sQuery & toDecDBString(160) & ", "

							Case "Brasilien - Rio de Janeiro"
								sQuery = sQuery & toDecDBString(16) & ", "
								sQuery = sQuery & toDecDBString(32) & ", "
								sQuery = sQuery & toDecDBString(47) & ", "
								sQuery = sQuery & toDecDBString(145) & ", "

							Case "Brasilien - Sao Paulo"
								sQuery = sQuery & toDecDBString(18) & ", "
								sQuery = sQuery & toDecDBString(36) & ", "
								sQuery = sQuery & toDecDBString(53) & ", "
								sQuery = sQuery & toDecDBString(120) & ", "

							Case "Brasilien"
								sQuery = sQuery & toDecDBString(18) & ", "
								sQuery = sQuery & toDecDBString(36) & ", "
								sQuery = sQuery & toDecDBString(54) & ", "
								sQuery = sQuery & toDecDBString(110) & ", "

							Case "Burkina Faso"
								sQuery = sQuery & toDecDBString(12) & ", "
								sQuery = sQuery & toDecDBString(24) & ", "
								sQuery = sQuery & toDecDBString(36) & ", "
								sQuery = sQuery & toDecDBString(100) & ", "

							Case "China - Hongkong"
								sQuery = sQuery & toDecDBString(21) & ", "
								sQuery = sQuery & toDecDBString(41) & ", "
								sQuery = sQuery & toDecDBString(62) & ", "
								sQuery = sQuery & toDecDBString(170) & ", "

							' The name must match the stored text exactly, including the space
							' after the apostrophe and the bracketed part, or the row falls to
							' Case Else.
							Case "Côte d' Ivoire (Elfenbeinküste)"
								sQuery = sQuery & toDecDBString(18) & ", "
								sQuery = sQuery & toDecDBString(36) & ", "
								sQuery = sQuery & toDecDBString(54) & ", "
								sQuery = sQuery & toDecDBString(145) & ", "

							' A Case with two names gives the country entry and its city entry the
							' same four values.
							Case "Dänemark", "Dänemark - Kopenhagen"
								sQuery = sQuery & toDecDBString(20) & ", "
								sQuery = sQuery & toDecDBString(40) & ", "
								sQuery = sQuery & toDecDBString(60) & ", "
								sQuery = sQuery & toDecDBString(150) & ", "

							Case "Dschibuti"
								sQuery = sQuery & toDecDBString(16) & ", "
								sQuery = sQuery & toDecDBString(32) & ", "
								sQuery = sQuery & toDecDBString(48) & ", "
								sQuery = sQuery & toDecDBString(160) & ", "

							Case "Ecuador"
								sQuery = sQuery & toDecDBString(13) & ", "
								sQuery = sQuery & toDecDBString(26) & ", "
								sQuery = sQuery & toDecDBString(39) & ", "
								sQuery = sQuery & toDecDBString(55) & ", "

							Case "Gabun"
								sQuery = sQuery & toDecDBString(20) & ", "
								sQuery = sQuery & toDecDBString(40) & ", "
								sQuery = sQuery & toDecDBString(60) & ", "
								sQuery = sQuery & toDecDBString(135) & ", "

							Case "Georgien"
								sQuery = sQuery & toDecDBString(10) & ", "
								sQuery = sQuery & toDecDBString(20) & ", "
								sQuery = sQuery & toDecDBString(30) & ", "
								sQuery = sQuery & toDecDBString(80) & ", "

							Case "Ghana"
								sQuery = sQuery & toDecDBString(13) & ", "
								sQuery = sQuery & toDecDBString(25) & ", "
								sQuery = sQuery & toDecDBString(38) & ", "
								sQuery = sQuery & toDecDBString(130) & ", "

							Case "Griechenland - Athen"
								sQuery = sQuery & toDecDBString(19) & ", "
								sQuery = sQuery & toDecDBString(38) & ", "
								sQuery = sQuery & toDecDBString(57) & ", "
								sQuery = sQuery & toDecDBString(125) & ", "

							Case "Guinea"
								sQuery = sQuery & toDecDBString(13) & ", "
								sQuery = sQuery & toDecDBString(25) & ", "
								sQuery = sQuery & toDecDBString(38) & ", "
								sQuery = sQuery & toDecDBString(110) & ", "

							Case "Honduras"
								sQuery = sQuery & toDecDBString(12) & ", "
								sQuery = sQuery & toDecDBString(24) & ", "
								sQuery = sQuery & toDecDBString(35) & ", "
								sQuery = sQuery & toDecDBString(115) & ", "

							Case "Irland"
								sQuery = sQuery & toDecDBString(14) & ", "
								sQuery = sQuery & toDecDBString(28) & ", "
								sQuery = sQuery & toDecDBString(42) & ", "
								sQuery = sQuery & toDecDBString(90) & ", "

							Case "Island"
								sQuery = sQuery & toDecDBString(18) & ", "
								sQuery = sQuery & toDecDBString(36) & ", "
								sQuery = sQuery & toDecDBString(53) & ", "
								sQuery = sQuery & toDecDBString(105) & ", "

							Case "Israel", "Israel - Tel Aviv"
								sQuery = sQuery & toDecDBString(20) & ", "
								sQuery = sQuery & toDecDBString(40) & ", "
								sQuery = sQuery & toDecDBString(59) & ", "
								sQuery = sQuery & toDecDBString(175) & ", "

							Case "Jamaika"
								sQuery = sQuery & toDecDBString(16) & ", "
								sQuery = sQuery & toDecDBString(32) & ", "
								sQuery = sQuery & toDecDBString(48) & ", "
								sQuery = sQuery & toDecDBString(145) & ", "

							Case "Kasachstan"
								sQuery = sQuery & toDecDBString(10) & ", "
								sQuery = sQuery & toDecDBString(20) & ", "
								sQuery = sQuery & toDecDBString(30) & ", "
								sQuery = sQuery & toDecDBString(100) & ", "

							Case "Kuba"
								sQuery = sQuery & toDecDBString(16) & ", "
								sQuery = sQuery & toDecDBString(32) & ", "
								sQuery = sQuery & toDecDBString(48) & ", "
								sQuery = sQuery & toDecDBString(80) & ", "

							Case "Laotische Demokratische Volksrepublik"
								sQuery = sQuery & toDecDBString(9) & ", "
								sQuery = sQuery & toDecDBString(18) & ", "
								sQuery = sQuery & toDecDBString(27) & ", "
								sQuery = sQuery & toDecDBString(65) & ", "

							Case "Malawi", "Malawi - Blantyre"
								sQuery = sQuery & toDecDBString(13) & ", "
								sQuery = sQuery & toDecDBString(26) & ", "
								sQuery = sQuery & toDecDBString(39) & ", "
								sQuery = sQuery & toDecDBString(110) & ", "

							Case "Malaysia"
								sQuery = sQuery & toDecDBString(12) & ", "
								sQuery = sQuery & toDecDBString(24) & ", "
								sQuery = sQuery & toDecDBString(36) & ", "
								sQuery = sQuery & toDecDBString(100) & ", "

							Case "Mali"
								sQuery = sQuery & toDecDBString(14) & ", "
								sQuery = sQuery & toDecDBString(27) & ", "
								sQuery = sQuery & toDecDBString(40) & ", "
								sQuery = sQuery & toDecDBString(125) & ", "

							Case "Mongolei"
								sQuery = sQuery & toDecDBString(10) & ", "
								sQuery = sQuery & toDecDBString(20) & ", "
								sQuery = sQuery & toDecDBString(30) & ", "
								sQuery = sQuery & toDecDBString(80) & ", "

							Case "Myanmar (Burma)"
								sQuery = sQuery & toDecDBString(16) & ", "
								sQuery = sQuery & toDecDBString(31) & ", "
								sQuery = sQuery & toDecDBString(46) & ", "
								sQuery = sQuery & toDecDBString(45) & ", "

							Case "Niederlande"
								sQuery = sQuery & toDecDBString(20) & ", "
								sQuery = sQuery & toDecDBString(40) & ", "
								sQuery = sQuery & toDecDBString(60) & ", "
								sQuery = sQuery & toDecDBString(115) & ", "

							Case "Niger"
								sQuery = sQuery & toDecDBString(12) & ", "
								sQuery = sQuery & toDecDBString(24) & ", "
								sQuery = sQuery & toDecDBString(36) & ", "
								sQuery = sQuery & toDecDBString(70) & ", "

							Case "Nigeria", "Nigeria - Lagos"
								sQuery = sQuery & toDecDBString(20) & ", "
								sQuery = sQuery & toDecDBString(40) & ", "
								sQuery = sQuery & toDecDBString(60) & ", "
								sQuery = sQuery & toDecDBString(220) & ", "

							Case "Peru"
								sQuery = sQuery & toDecDBString(13) & ", "
								sQuery = sQuery & toDecDBString(25) & ", "
								sQuery = sQuery & toDecDBString(38) & ", "
								sQuery = sQuery & toDecDBString(140) & ", "

							Case "Ruanda"
								sQuery = sQuery & toDecDBString(12) & ", "
								sQuery = sQuery & toDecDBString(24) & ", "
								sQuery = sQuery & toDecDBString(36) & ", "
								sQuery = sQuery & toDecDBString(135) & ", "

							Case "Schweden"
								sQuery = sQuery & toDecDBString(24) & ", "
								sQuery = sQuery & toDecDBString(48) & ", "
								sQuery = sQuery & toDecDBString(72) & ", "
								sQuery = sQuery & toDecDBString(165) & ", "

							Case "Senegal"
								sQuery = sQuery & toDecDBString(14) & ", "
								sQuery = sQuery & toDecDBString(28) & ", "
								sQuery = sQuery & toDecDBString(42) & ", "
								sQuery = sQuery & toDecDBString(130) & ", "

							Case "Simbabwe"
								sQuery = sQuery & toDecDBString(16) & ", "
								sQuery = sQuery & toDecDBString(32) & ", "
								sQuery = sQuery & toDecDBString(47) & ", "
								sQuery = sQuery & toDecDBString(135) & ", "

							Case "Syrien"
								sQuery = sQuery & toDecDBString(13) & ", "
								sQuery = sQuery & toDecDBString(25) & ", "
								sQuery = sQuery & toDecDBString(38) & ", "
								sQuery = sQuery & toDecDBString(140) & ", "

							Case "Tansania"
								sQuery = sQuery & toDecDBString(13) & ", "
								sQuery = sQuery & toDecDBString(26) & ", "
								sQuery = sQuery & toDecDBString(39) & ", "
								sQuery = sQuery & toDecDBString(165) & ", "

							Case "Trinidad und Tobago"
								sQuery = sQuery & toDecDBString(20) & ", "
								sQuery = sQuery & toDecDBString(40) & ", "
								sQuery = sQuery & toDecDBString(59) & ", "
								sQuery = sQuery & toDecDBString(145) & ", "

							Case "Tunesien"
								sQuery = sQuery & toDecDBString(11) & ", "
								sQuery = sQuery & toDecDBString(22) & ", "
								sQuery = sQuery & toDecDBString(33) & ", "
								sQuery = sQuery & toDecDBString(80) & ", "

							Case "Venezuela"
								sQuery = sQuery & toDecDBString(16) & ", "
								sQuery = sQuery & toDecDBString(32) & ", "
								sQuery = sQuery & toDecDBString(48) & ", "
								sQuery = sQuery & toDecDBString(180) & ", "

							' This Case matches only because LandID 207 was renamed to this name
							' earlier in the method. With the old name, the row would be copied
							' unchanged.
							Case "Vereinigte Staaten - Boston"
								sQuery = sQuery & toDecDBString(14) & ", "
								sQuery = sQuery & toDecDBString(28) & ", "
								sQuery = sQuery & toDecDBString(42) & ", "
								sQuery = sQuery & toDecDBString(190) & ", "

							Case "Vereinigte Staaten - Miami"
								sQuery = sQuery & toDecDBString(16) & ", "
								sQuery = sQuery & toDecDBString(32) & ", "
								sQuery = sQuery & toDecDBString(48) & ", "
								sQuery = sQuery & toDecDBString(120) & ", "

							Case "Vereinigte Staaten - New York City"
								sQuery = sQuery & toDecDBString(16) & ", "
								sQuery = sQuery & toDecDBString(32) & ", "
								sQuery = sQuery & toDecDBString(48) & ", "
								sQuery = sQuery & toDecDBString(215) & ", "

							' San Francisco is not renamed here, so this Case relies on the name
							' already stored in Länder.
							Case "Vereinigte Staaten - San Francisco"
								sQuery = sQuery & toDecDBString(14) & ", "
								sQuery = sQuery & toDecDBString(28) & ", "
								sQuery = sQuery & toDecDBString(41) & ", "
								sQuery = sQuery & toDecDBString(110) & ", "

							Case "Zypern"
								sQuery = sQuery & toDecDBString(13) & ", "
								sQuery = sQuery & toDecDBString(26) & ", "
								sQuery = sQuery & toDecDBString(39) & ", "
								sQuery = sQuery & toDecDBString(90) & ", "

							' For any name not listed, all four values come from the old row, so
							' the new row differs from the old one only in its date.
							Case Else
								sQuery = sQuery & toDecDBString(row("Verpflegungspauschale1")) & ", "
								sQuery = sQuery & toDecDBString(row("Verpflegungspauschale2")) & ", "
								sQuery = sQuery & toDecDBString(row("Verpflegungspauschale3")) & ", "
								sQuery = sQuery & toDecDBString(row("Übernachtungspauschale")) & ", "

						End Select

						' These three columns always come from the old row, whichever Case
						' matched, so listed countries keep their earlier Verpflegungspauschale4,
						' 5 and AbzugFrühstück.
						sQuery = sQuery & toDecDBString(row("Verpflegungspauschale4")) & ", "
						sQuery = sQuery & toDecDBString(row("Verpflegungspauschale5")) & ", "
						sQuery = sQuery & toDecDBString(row("AbzugFrühstück"))
						' The trailing value has no comma after it; each Case already ended its
						' fourth value with ", ", so the column count matches the nine-column
						' list.
						sQuery = sQuery & ")"
						comUpdate.CommandText = sQuery
						res = comExecute(comUpdate)
						' The first failed insert ends the copy, and the res = False it leaves
						' behind also skips the Beköstigung insert.
						If res = False Then
							Exit For
						End If
					Next
				End If

				If res = True Then
					' The Id 7 and the three amounts are written directly as literals, not through
					' toDecDBString, and the date is passed as a quoted string rather than a #...#
					' literal.
					sQuery = "INSERT INTO [Pauschalen Beköstigung] (Id, GültigAb, Frühstück, Mittagessen, Abendessen) VALUES (7, '01/01/2012', 1.57, 2.87, 2.87)"
					comUpdate.CommandText = sQuery
					res = comExecute(comUpdate)
				End If
			Else
				' Reached only when a Kosovo row already exists; reporting success lets the caller
				' continue as if the update had just run.
				res = True
			End If

			' Disposing in its own empty Try keeps a dispose error from replacing the computed
			' result or triggering the error message.
			Try
				comUpdate.Dispose()
			Catch
			End Try
			' The return value is res, so False here means a statement returned False without
			' throwing.
			Update_6_0_25 = res

		Catch ex As Exception
			' An exception raised anywhere after the connection opened is shown to the user, and
			' the method returns False instead of passing the exception on.
			XtraMessageBox.Show(ex.Message.ToString, "Update 6.0.25", MessageBoxButtons.OK, MessageBoxIcon.Error)
			Update_6_0_25 = False
		Finally
			' Closes whichever connection cnnBase holds at this point, which is the one opened by
			' the most recent read-back loop.
			cnnBase.Close()
		End Try
	End Function

#End Region

End Class
