' Runs the activation dialog, which takes a registration name and an activation key, checks them
' with ModuleMain.CheckLizKey and stores them in the Lizenz table of an Access database whose
' folder is read from the registry and decrypted. On load it fills the fields from
' ModuleMain.GetLizenzKey and locks them, unless the constructor was told the stored key is
' invalid; the new buttons unlock them again. A successful save also records the referral source
' in the client settings and closes the dialog with DialogResult.OK. Cancel or Escape closes it
' with Cancel.
Imports System.Data.OleDb.OleDbConnection
Imports System.Data.OleDb
Imports DevExpress.XtraEditors

Public Class Freischaltung
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' When True, Load shows the stored key unmasked and leaves both fields editable so a faulty
    ''' key can be replaced.
    ''' </summary>
    Dim bKeyChange As Boolean ' = False Hinweis auf Schlüsselfehler
    Public _resttage As Int32

    ''' <summary>
    ''' KeyFalsch is only read later in Freischaltung_Load, so it must be passed before the form is
    ''' shown.
    ''' </summary>
    Sub New(ByVal KeyFalsch As Boolean)

        ' Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungscode nach dem Aufruf von InitializeComponent() hinzu.

        bKeyChange = KeyFalsch 'Hinweis auf ungültigen Key mitgeben
    End Sub

    ''' <summary>
    ''' The registry lookup and Open run before the Try, so their exceptions reach the caller rather
    ''' than the handlers below.
    ''' </summary>
    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Dim Lizenzpfad As Object
        Dim strVerbindung As String
        Dim strE1 As String
        Dim strIniPath As String
        Dim objVerbindung As OleDbConnection
        Dim strPwVerb As String
        Dim cc As New crypto

        Dim sLizensierungsPfad As String
        Dim strLtzLanPath As String = Nothing
        Dim mReg As New CReg

        ' Path priority: if HKLM has AdminLanPath, that value is used unless it is empty, in which
        ' case HKLM LocalPath is used; otherwise the per-user LanPath is used, falling back to
        ' HKLM LocalPath when it is missing or empty.
        If mReg.ExistsValue(mReg.HKeyLocalMachine, "Software\Jalsavel\Reisekosten_NET20_10", "AdminLanPath") Then 'Administrator-Netzwerk-Lizensierung aktiv
            mReg.ReadValue(mReg.HKeyLocalMachine, "Software\Jalsavel\Reisekosten_NET20_10", "AdminLanPath", strLtzLanPath)

            If strLtzLanPath.ToString() = "" Then
                mReg.ReadValue(mReg.HKeyLocalMachine, "Software\Jalsavel\Reisekosten_NET20_10", "LocalPath", Lizenzpfad)
            Else
                mReg.ReadValue(mReg.HKeyLocalMachine, "Software\Jalsavel\Reisekosten_NET20_10", "AdminLanPath", Lizenzpfad)
            End If

        Else
            mReg.ReadValue(mReg.HKeyCurrentUser, "Software\Jalsavel\Reisekosten_NET20_10", "LanPath", Lizenzpfad)
            If (IsNothing(Lizenzpfad) = True) Then
                mReg.ReadValue(mReg.HKeyLocalMachine, "Software\Jalsavel\Reisekosten_NET20_10", "LocalPath", Lizenzpfad)
            Else
                If Lizenzpfad = "" Then
                    mReg.ReadValue(mReg.HKeyLocalMachine, "Software\Jalsavel\Reisekosten_NET20_10", "LocalPath", Lizenzpfad)
                End If
            End If
        End If

        ' Without any registered path there is no database to write to, so the click returns with
        ' no message.
        If Lizenzpfad Is Nothing Then
            Return
        End If

        ' Registry values hold the folder encrypted; after decryption \System\Lizenz.rkdb is
        ' appended, e.g. folder D:\Lic gives Data Source=D:\Lic\System\Lizenz.rkdb.
        sLizensierungsPfad = cc.Decrypt(Lizenzpfad.ToString())
        strE1 = "Provider=" & Variablen.DBProvider & ";Data Source="
        strIniPath = sLizensierungsPfad.ToString()
        strPwVerb = ";Jet OLEDB:Database Password=" & cc.Decrypt("ENCRYPTED_DB_PASSWORD")

        strVerbindung = strE1 & strIniPath & "\System\Lizenz.rkdb" & strPwVerb
        objVerbindung = New OleDbConnection(strVerbindung)

        objVerbindung.Open()

        Try
            'Key überprüfen

            If Freischaltcode.Text.Trim() <> "" And txRegName.Text.Trim() <> "" Then
                Dim checkok As Boolean

                ' Only the emptiness test trims; CheckLizKey and the database get the text exactly
                ' as typed. If the check fails, nothing is saved and this method shows no message.
                checkok = ModuleMain.CheckLizKey(Freischaltcode.Text, txRegName.Text, True)

                If checkok = True Then

                    'Key in DB speichern
                    Dim objDBA As New OleDb.OleDbDataAdapter("SELECT * FROM Lizenz", objVerbindung)
                    ' The command builder derives the INSERT and UPDATE commands used by
                    ' objDBA.Update from the SELECT, which needs a primary key on Lizenz.
                    Dim objCB As New System.Data.OleDb.OleDbCommandBuilder(objDBA)
                    Dim LizenzSatz As DataSet = New DataSet
                    Dim LizenzTabelle As New DataTable
                    Dim LizDatZeile As DataRow

                    Dim bAdd As Boolean

                    objDBA.Fill(LizenzSatz)
                    LizenzTabelle = LizenzSatz.Tables(0)

                    ' The table holds at most one license row: an empty table gets a new row,
                    ' otherwise the first row is overwritten.
                    If LizenzTabelle.Rows.Count = 0 Then
                        LizDatZeile = LizenzTabelle.NewRow
                        bAdd = True
                    Else
                        LizDatZeile = LizenzTabelle.Rows.Item(0)
                        bAdd = False
                    End If

                    LizDatZeile.Item("Lizenzkey") = Freischaltcode.Text
                    LizDatZeile.Item("RegName") = txRegName.Text

                    LizDatZeile.Item("Datum") = Variablen.LizenzAblaufDatum

                    ' Only a newly created row has to be attached; edits to an existing row are
                    ' already tracked for Update.
                    If bAdd = True Then LizenzTabelle.Rows.Add(LizDatZeile)

                    objDBA.Update(LizenzSatz)
                    objDBA.Dispose()

                    ' Errors while writing the settings are swallowed so that a saved key is not
                    ' reported as failed; the stored source may be the placeholder text at index
                    ' 0.
                    Try
                      Einstellungen.setKonfigMandant("Herkunft", dcAwareBy.SelectedItem.ToString())
                      Einstellungen.setKonfigMandant("osoft", CStr(False))
                    Catch
                    End Try
                    XtraMessageBox.Show("Vielen Dank für Ihre Registrierung." & vbCrLf & vbCrLf & "" & _
                                       "Bitte starten Sie das Programm neu, damit die Änderungen wirksam werden.")

                    ' Opacity 0 hides the form at once while it closes; the message tells the user
                    ' the key only takes effect after a restart.
                    Me.Opacity = 0
                    Me.DialogResult = System.Windows.Forms.DialogResult.OK
                    Me.Close()

                End If
            Else
                XtraMessageBox.Show("Sie müssen Ihren Registrierungsnamen und Ihren Aktivierungscode eintragen!")
            End If

            objVerbindung.Close()
            objVerbindung = Nothing

        Catch SQLex As OleDbException
            ' The repair runs only when this error code comes with a message starting with "Das
            ' Feld ist zu klein". It widens Lizenzkey to 200 characters on the still open
            ' connection, then reruns the whole click handler to retry the save.
            If SQLex.ErrorCode = -2147217833 Then
                If SQLex.Message.ToString.IndexOf("Das Feld ist zu klein") = 0 Then
                    Dim sqlAnfrage As New OleDbCommand
                    Dim sqlText As String = "ALTER TABLE Lizenz ALTER COLUMN Lizenzkey text(200)"

                    sqlAnfrage.Connection = objVerbindung
                    sqlAnfrage.CommandText = sqlText
                    sqlAnfrage.ExecuteNonQuery()

                    cmdOK_Click(Me, New System.EventArgs)

                End If
            End If
        Catch ex As Exception
            ' Any other error is shown to the user in full, with its source as the caption.
            XtraMessageBox.Show(Me, ex.ToString(), ex.Source, MessageBoxButtons.OK, MessageBoxIcon.Error)


        End Try

    End Sub

    ''' <summary>
    ''' GetLizenzKey returns "key|name", so "ABC|Meier" gives key ABC and name Meier. A stored key
    ''' with no invalid-key hint is masked and both fields are locked; otherwise both fields stay
    ''' editable and the key is shown in clear.
    ''' </summary>
    Private Sub Freischaltung_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim LikeY As String
        Dim arraydef() As String
        Dim regsName As String

        LikeY = ModuleMain.GetLizenzKey()
        arraydef = LikeY.Split("|"c)
        LikeY = arraydef(0)
        regsName = arraydef(1)
        If LikeY <> "" And bKeyChange = False Then
            Freischaltcode.Text = LikeY
            Freischaltcode.Properties.PasswordChar = "*"c
            Freischaltcode.Enabled = False

            txRegName.Enabled = False
            txRegName.Text = regsName
        Else 'nicht frei geschaltet
            Freischaltcode.Text = LikeY
            Freischaltcode.Properties.PasswordChar = ChrW(0)    ' Vorbelegt - Also Anzeigen
            Freischaltcode.Enabled = True

            txRegName.Enabled = True
            txRegName.Text = regsName
            txRegName.Focus()
        End If

        ' Entry 0 is a placeholder and is preselected; the selected text is saved as Herkunft
        ' after a successful activation.
        Dim HowFound() As String = {"Bitte auswählen", "Empfehlung", "Bestehender Kunde", "Google Suche", "Google Werbung", "Andere Suchmaschine", "Sonstige Seite"}

        dcAwareBy.Properties.Items.AddRange(HowFound)
        dcAwareBy.SelectedIndex = 0
        Me.Text = Me.Text & " Version " & Application.ProductVersion.ToString()
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ' The abort flag is set only while the main form is hidden; with a visible main form,
        ' cancelling just closes the dialog.
        If ModuleMain.MainForm.Visible = False Then
            Variablen.gl_freischaltungAbgebrochen = True
        End If

        Me.Opacity = 0
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub Homepage_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)

        ' Builds an https address from the homepage setting plus the tracking ID and opens it
        ' through the shell.
        System.Diagnostics.Process.Start("https://" & Variablen.gl_url_homepage & Setup.HomepageTrackingID)
    End Sub

    Private Sub Freischaltung_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Escape reuses the Cancel path so the abort flag is handled the same way.
        If e.KeyData = Keys.Escape Then
            cmdCancel_Click(Me, System.EventArgs.Empty)
        End If
    End Sub
    Private Sub txt_licpath_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txt_licpath.ButtonClick
        Try

            ' Button 0 lets the user pick a license file into the path box; any other button
            ' clears it. Errors go to DBDaten.Alert with the form name.
            Select Case e.Button.Index
                Case 0
                    Dim loadDia As New OpenFileDialog()
                    Dim loadPath As String
                    loadDia.Filter = "GalraLix Lizenzen (*.tlic)|*.tlic"
                    loadDia.FilterIndex = 2
                    loadDia.RestoreDirectory = True

                    If loadDia.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                        loadPath = loadDia.FileName.ToString()
                        txt_licpath.Text = loadPath
                    End If
                Case Else
                    txt_licpath.Text = ""
            End Select

        Catch ex As Exception
            DBDaten.Alert(ex.ToString(), "Formular: " & Me.Name.ToString)
        End Try

    End Sub
    ''' <summary>
    ''' Shared by both new buttons: clears and unmasks the key and enables both fields; btnNeu then
    ''' focuses the name and btnNeu2 the key, ignoring focus errors.
    ''' </summary>
    Private Sub btnNeu_Click(sender As System.Object, e As System.EventArgs) Handles btnNeu.Click, btnNeu2.Click
        txRegName.Enabled = True
        Freischaltcode.Text = ""

        Freischaltcode.Properties.PasswordChar = ChrW(0)    ' Vorbelegt - Also Anzeigen
        Freischaltcode.Enabled = True

        Try
            If sender Is btnNeu Then
                txRegName.Focus()
            Else
                Freischaltcode.Focus()
            End If

        Catch

        End Try


    End Sub
End Class
