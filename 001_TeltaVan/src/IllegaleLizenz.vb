''' <summary>
''' Shows a dialog for an invalid license, fills an address label from the tenant configuration, and
''' takes a registration name and activation code. cmdOK_Click checks these with CheckLizKey and
''' writes them to the Lizenz table of a password-protected database whose folder is read from the
''' registry and decrypted. Closing the form by any path runs osMsgBox_FormClosed. While bClose is
''' still True, that handler calls solvero with the link-click flag and exits the whole application.
''' This happens even after a successful registration.
''' </summary>
Public Class IllegaleLizenz
    Inherits DevExpress.XtraEditors.XtraForm
    ''' <summary>
    ''' True from the start. Only btnEnd_KeyPress sets it False, and only osMsgBox_FormClosed reads
    ''' it.
    ''' </summary>
    Private bClose As Boolean = True
    ''' <summary>
    ''' Set by rtbText_LinkClicked and passed as the second argument to solvero from both the close
    ''' handler and cmdOK_Click.
    ''' </summary>
    Private bLinkClicked As Boolean = False
    Private Sub IllegaleLizenz_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The address block appears only when FirmendatenOrt is non-empty. Example: Firma "A",
        ' empty Vorname, Nachname "B", Straße "S 1", PLZ "12345", Ort "X" gives the lines "A B",
        ' "S 1" and "12345 X".
        If Einstellungen.getKonfigMandant("FirmendatenOrt") <> "" Then
            Me.lbKDDaten.Text = Einstellungen.getKonfigMandant("FirmendatenFirma")
            If Einstellungen.getKonfigMandant("FirmendatenVorname") <> "" Then
                Me.lbKDDaten.Text = Me.lbKDDaten.Text & vbCrLf & Einstellungen.getKonfigMandant("FirmendatenVorname")
            End If
            If Einstellungen.getKonfigMandant("FirmendatenNachname") <> "" Then
                Me.lbKDDaten.Text = Me.lbKDDaten.Text & " " & Einstellungen.getKonfigMandant("FirmendatenNachname")
            End If
            If Einstellungen.getKonfigMandant("FirmendatenStraße") <> "" Then
                Me.lbKDDaten.Text = Me.lbKDDaten.Text & vbCrLf & Einstellungen.getKonfigMandant("FirmendatenStraße")
            End If
            If Einstellungen.getKonfigMandant("FirmendatenPLZ") <> "" Then
                Me.lbKDDaten.Text = Me.lbKDDaten.Text & vbCrLf & Einstellungen.getKonfigMandant("FirmendatenPLZ")
            End If
            ' Ort is always appended after a space, so with an empty PLZ it ends up on the street
            ' line.
            Me.lbKDDaten.Text = Me.lbKDDaten.Text & " " & Einstellungen.getKonfigMandant("FirmendatenOrt")
            Me.lbKDDaten.Visible = True
            Me.lbKDDatenTitle.Visible = True
        End If
    End Sub

    Private Sub btnEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnd.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Every close path ends here, including btnEnd, the window's close button and the Close call
    ''' after a successful registration.
    ''' </summary>
    Private Sub osMsgBox_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        If bClose Then
            ' Unlike cmdOK_Click, this call passes empty strings for name and code.
            solvero(True, bLinkClicked, "", "")
            Application.Exit()
        End If
    End Sub

    ''' <summary>
    ''' Pressing lowercase "l" while btnEnd has focus clears bClose. A later close then skips
    ''' solvero and Application.Exit.
    ''' </summary>
    Private Sub btnEnd_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles btnEnd.KeyPress
        If e.KeyChar = "l" Then
            bClose = False
        End If
    End Sub

    ''' <summary>
    ''' solvero receives the entered name and code before they are checked or saved.
    ''' </summary>
    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        solvero(True, bLinkClicked, txRegName.Text, Freischaltcode.Text)
        ' Declared as Object and tested with IsNothing, so a registry read that leaves it Nothing
        ' falls back to LocalPath.
        Dim strDBWork As Object
        Dim oReg As New CReg
        Dim myDBPath As String
        Dim cry As New crypto
        Dim strKey As String
        Dim strConnection As String

        ' Lookup order: if AdminLanPath exists in HKLM, use it, or HKLM LocalPath when it is
        ' empty. Otherwise use HKCU LanPath, falling back to HKLM LocalPath when that is Nothing
        ' or empty.
        If oReg.ExistsValue(oReg.HKeyLocalMachine, "Software\Jalsavel\Reisekosten_NET20_10", "AdminLanPath") Then
            oReg.ReadValue(oReg.HKeyLocalMachine, "Software\Jalsavel\Reisekosten_NET20_10", "AdminLanPath", myDBPath)
            If myDBPath.ToString = "" Then
                oReg.ReadValue(oReg.HKeyLocalMachine, "Software\Jalsavel\Reisekosten_NET20_10", "LocalPath", strDBWork)
            Else
                oReg.ReadValue(oReg.HKeyLocalMachine, "Software\Jalsavel\Reisekosten_NET20_10", "AdminLanPath", strDBWork)
            End If
        Else
            oReg.ReadValue(oReg.HKeyCurrentUser, "Software\Jalsavel\Reisekosten_NET20_10", "LanPath", strDBWork)
            If IsNothing(strDBWork) Then
                ' LocalPath aus HKEY_LOCAL_MACHINE lesen
                oReg.ReadValue(oReg.HKeyLocalMachine, "Software\Jalsavel\Reisekosten_NET20_10", "LocalPath", strDBWork)
            ElseIf strDBWork = "" Then
                ' LocalPath aus HKEY_LOCAL_MACHINE lesen
                oReg.ReadValue(oReg.HKeyLocalMachine, "Software\Jalsavel\Reisekosten_NET20_10", "LocalPath", strDBWork)
            End If
        End If
        ' If no path is found, the handler ends without a message, after solvero has already been
        ' called.
        If strDBWork Is Nothing Then
            Exit Sub
        End If

        myDBPath = cry.Decrypt(strDBWork.ToString)
        strKey = cry.Decrypt("ENCRYPTED_DB_PASSWORD") 'temp pw auslesen
        strKey = ";Jet OLEDB:Database Password=" & strKey
        ' The database file is the decrypted folder plus "\System\Lizenz.rkdb", with the Jet
        ' password appended. The connection is opened before the Try, so the Catch blocks below do
        ' not handle a failure to open it.
        strConnection = "Provider=" & DBProvider & ";Data Source=" & myDBPath.ToString & "\System\Lizenz.rkdb" & strKey
        Dim oConnLizenz As New System.Data.OleDb.OleDbConnection(strConnection)
        oConnLizenz.Open()
        Try
            ' Both fields must be non-blank after trimming, but the untrimmed text is what gets
            ' stored.
            If (Freischaltcode.Text.Trim <> "") And (txRegName.Text.Trim <> "") Then

                ' When CheckLizKey returns False, no message is shown here and the form stays
                ' open.
                If CheckLizKey(Freischaltcode.Text, txRegName.Text, True) Then
                    Dim oDAL As New System.Data.OleDb.OleDbDataAdapter("SELECT * FROM Lizenz", oConnLizenz)
                    Dim oOleDbCommand As New System.Data.OleDb.OleDbCommandBuilder(oDAL)
                    Dim ods As New DataSet
                    Dim odt As New DataTable
                    Dim odr As DataRow
                    Dim AdddRow As Boolean
                    oDAL.Fill(ods)
                    odt = ods.Tables(0)
                    ' Only the first row is used: it is overwritten, or a new row is added when
                    ' the table is empty.
                    If odt.Rows.Count = 0 Then
                        odr = odt.NewRow
                        AdddRow = True
                    Else
                        odr = odt.Rows(0)
                        AdddRow = False
                    End If

                    odr("Lizenzkey") = Freischaltcode.Text
                    odr("RegName") = txRegName.Text
                    odr("Datum") = LizenzAblaufDatum

                    If AdddRow = True Then
                        odt.Rows.Add(odr)
                    End If

                    ' The OleDbCommandBuilder bound to oDAL supplies the insert or update command
                    ' that Update runs.
                    oDAL.Update(ods)
                    oDAL.Dispose()
                    Try
                        ' Failures writing the solvero setting are swallowed, so the thank-you
                        ' message and close still happen.
                        setKonfigMandant("solvero", CStr(False))
                    Catch

                    End Try
                    DevExpress.XtraEditors.XtraMessageBox.Show("Vielen Dank für Ihre Registrierung." & vbCrLf & vbCrLf & "Bitte starten Sie das Programm neu, damit die Änderungen wirksam werden.")
                    ' The form is made invisible before closing. Unless "l" was pressed earlier,
                    ' FormClosed then calls solvero and exits the application, which is why the
                    ' message asks for a restart.
                    Me.Opacity = 0
                    Me.DialogResult = Windows.Forms.DialogResult.OK
                    Me.Close()
                End If
            Else
                DevExpress.XtraEditors.XtraMessageBox.Show("Sie müssen Ihren Registrierungsnamen und Ihren Aktivierungscode eintragen!")
            End If
            oConnLizenz.Close()
            oConnLizenz = Nothing
        Catch oleError As System.Data.OleDb.OleDbException
            ' This handles one OleDb error code, and only when the message begins with "Das Feld
            ' ist zu klein". Lizenzkey is widened to text(200) and the whole handler runs again,
            ' so solvero is called again and a new connection is opened.
            If oleError.ErrorCode = -2147217833 Then
                If oleError.Message.ToString.IndexOf("Das Feld ist zu klein") = 0 Then
                    Dim ocmNew_3 As New System.Data.OleDb.OleDbCommand
                    Dim strSQL As String

                    strSQL = "ALTER TABLE Lizenz ALTER COLUMN Lizenzkey text(200)"
                    ocmNew_3.Connection = oConnLizenz
                    ocmNew_3.CommandText = strSQL
                    ocmNew_3.ExecuteNonQuery()
                    cmdOK_Click(Me, New EventArgs)
                End If
            End If
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(Me, ex.ToString, ex.Source, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub rtbText_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkClickedEventArgs) Handles rtbText.LinkClicked
        ' Open the hyperlink in the user's default Web browser
        Try
            bLinkClicked = True
            System.Diagnostics.Process.Start("http://" & e.LinkText)
        Catch
        End Try
    End Sub
End Class
