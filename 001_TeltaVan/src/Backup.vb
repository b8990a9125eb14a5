' Lets the user pick a backup folder, schedule option and zip option, and copies the database file
' Daten.PhysDB into that folder. On load, the settings are read from the program configuration
' under "HKCU" and shown in the controls. The button btn_cancel writes them back through
' SaveBackup and may then run DoBackup. SimpleButton1 runs DoBackup at once with whatever the
' controls show, without saving the settings. Both routines read the target folder from
' Folder.Text, so a folder chosen in the dialog is used by the next backup even if it was never
' saved.
Imports System.IO

Imports ICSharpCode.SharpZipLib


Public Class Backup
    Inherits DevExpress.XtraEditors.XtraForm

    Dim syncfolder As String
    Protected GoDB As DataAccess
    Dim BackupFileName As String = ""

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

#End Region

    ''' <summary>
    ''' If BackupStatus holds text that CInt cannot convert, the exception jumps to the catch, so
    ''' the zip flag and last-backup date are not loaded either.
    ''' </summary>
    Private Sub Backup_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim blnBackupZippen As String

        Try
            Folder.Text = Einstellungen.getKonfigurationProgramm("BackupPfad", "HKCU")
            If Einstellungen.getKonfigurationProgramm("BackupStatus", "HKCU") <> "" Then
                RadioGroup1.SelectedIndex = CInt(Einstellungen.getKonfigurationProgramm("BackupStatus", "HKCU"))
            Else
                RadioGroup1.SelectedIndex = 3
            End If

            'prüfen ob die Daten gezippt werne solle. Standard = NEIN!
            blnBackupZippen = Einstellungen.getKonfigurationProgramm("BackupZip", "HKCU")
            ' The stored value is the Boolean text written by SaveBackup, such as "True", which
            ' CType turns back into a Boolean.
            If blnBackupZippen = "" Then
                Me.chkZippen.Checked = False
            Else
                Me.chkZippen.Checked = CType(blnBackupZippen, Boolean)
            End If


            ' This line appears only after DoBackup has recorded a BackupDatum at least once.
            If Einstellungen.getKonfigurationProgramm("BackupDatum", "HKCU") <> "" Then
                LastUpdate.Text = "Die letzte Sicherung war am: " & Einstellungen.getKonfigurationProgramm("BackupDatum", "HKCU")
            End If
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try
    End Sub


    ''' <summary>
    ''' DoBackup shows its own messages and catches its own errors, so this catch only sees failures
    ''' outside that routine.
    ''' </summary>
    Private Sub SimpleButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton1.Click
        Try
            DoBackup()
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try
    End Sub

    Private Sub SearchFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SearchFolder.Click
        Dim tempfolder As String

        If GoDB Is Nothing Then GoDB = New DataAccess
        Dim browser As New System.Windows.Forms.FolderBrowserDialog

        ' When the dialog is cancelled, Folder.Text keeps its previous value.
        If browser.ShowDialog = Windows.Forms.DialogResult.OK Then
            tempfolder = browser.SelectedPath
            Try
                Folder.Text = tempfolder
            Catch
                DevExpress.XtraEditors.XtraMessageBox.Show(Me, "Dieser Ordner kann nicht benutzt werden oder Sie haben eine falsche Eingabe genmacht.")
            End Try
        Else
            DevExpress.XtraEditors.XtraMessageBox.Show(Me, "Es wurde kein Ordner ausgewählt!")
        End If
    End Sub

    ''' <summary>
    ''' Returns False only for an empty folder or an exception. It returns True even when the user
    ''' declines the backup or DoBackup fails, because DoBackup's result is ignored.
    ''' </summary>
    Private Function SaveBackup() As Boolean
        If GoDB Is Nothing Then GoDB = New DataAccess

        Try
            If Folder.Text = "" Then
                DevExpress.XtraEditors.XtraMessageBox.Show(Me, "Sie müssen einen Sicherungsordner angeben!")
                Return False
            End If

            Einstellungen.setKonfigurationProgramm("BackupPfad", Folder.Text, "HKCU")
            Einstellungen.setKonfigurationProgramm("BackupStatus", RadioGroup1.EditValue.ToString, "HKCU")
            ' Only EditValue 4 marks the backup as inactive. Every other choice stores "True".
            Einstellungen.setKonfigurationProgramm("BackupAktiv", IIf(RadioGroup1.EditValue = 4, "False", "True"), "HKCU")
            Einstellungen.setKonfigurationProgramm("BackupOrdner", "False", "HKCU")
            Einstellungen.setKonfigurationProgramm("BackupZip", (Me.chkZippen.Checked), "HKCU")

            ' Single quotes in the user name are doubled so that the filter expression stays
            ' valid. If no row matches, indexing (0) throws, and SaveBackup returns False even
            ' though the settings above are already written.
            If RadioGroup1.EditValue = 4 Then DBDaten.DSBenutzer.Tables(0).Select("Name='" & Replace(UserLog.UserName, "'", "''") & "'")(0)("KeinBackupHinw") = 0

            'Datensicherung jetzt direkt durchführen?
            If DevExpress.XtraEditors.XtraMessageBox.Show(Me, "Datensicherung jetzt durchführen?", Me.Text, MessageBoxButtons.YesNo) = DialogResult.Yes Then
                DoBackup()
            End If
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(Me, ex.ToString)
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Returns True after the copy is made and the time is recorded. It returns False for an empty
    ''' folder, a folder that does not exist (it is not created) or any exception, and an exception
    ''' gets one generic message.
    ''' </summary>
    Private Function DoBackup() As Boolean
        Dim blnBackupZippen As String
        Dim backupName As String

        Try
            ' Parts are zero-padded and include the seconds, taken from a single point in time.
            backupName = Date.Now.ToString("yyyyMMdd-HHmmss")
            If Folder.Text = "" Then
                DevExpress.XtraEditors.XtraMessageBox.Show(Me, "Sie müssen einen Sicherungsordner angeben!")
                Return False
            End If

            syncfolder = Folder.Text
            If Not Directory.Exists(syncfolder) Then
                DevExpress.XtraEditors.XtraMessageBox.Show(Me, "Ihre Datenbanken konnten nicht gesichert werden. Bitte prüfen Sie den Sicherungs-Pfad: " & vbNewLine & syncfolder)
                Return False
            Else


                'BAckupzippen holen
                blnBackupZippen = Me.chkZippen.Checked.ToString
                'hier können die Daten ZIP gesichert werden.

                If blnBackupZippen <> "" AndAlso CType(blnBackupZippen, Boolean) Then
                    ' This reads the checkbox on the form, like the folder. The database is first copied under a fixed name without
                    ' a time stamp, and the archive is built from that copy.
                    FileCopy(Daten.PhysDB, syncfolder & "\" & _RKDB.ToString & ".rkdb")
                    ' The archive name is the _RKDB text followed directly by the time stamp, with
                    ' no separator, and the .zip extension.
                    ZipLib.CreateArchive(syncfolder & "\" & _RKDB.ToString & backupName & ".zip", syncfolder & "\" & _RKDB.ToString & ".rkdb")
                    Application.DoEvents()
                    ' If the archive step throws, this delete is skipped, so the fixed-name copy
                    ' stays in the folder and the catch reports the failure.
                    My.Computer.FileSystem.DeleteFile(syncfolder & "\" & _RKDB.ToString & ".rkdb")
                Else
                    ' nicht zippen, sondern als rkdb-Datei anlegen.
                    FileCopy(Daten.PhysDB, syncfolder & "\" & _RKDB.ToString & backupName & ".rkdb")
                End If

                LastUpdate.Text = "Die Daten wurden gespeichert und eine Datensicherung durchgeführt."

                DevExpress.XtraEditors.XtraMessageBox.Show(Me, "Die Daten wurden gespeichert und eine Datensicherung durchgeführt.")

                'LastUpdate-Datum sichern
                Einstellungen.setKonfigurationProgramm("BackupDatum", Date.Now, "HKCU")

                Return True
            End If
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(Me, "Ihre Datenbanken konnten nicht gesichert werden. Mögliche Ursachen könnten in der Connection oder bei den Rechten auf den Ordnern liegen. Schauen Sie in die Hilfe!")
            Return False
        End Try
    End Function

    Private Sub Backup_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Escape closes the form with Cancel and writes no settings.
        If e.KeyData = Keys.Escape Then
            Me.Opacity = 0.0
            Me.DialogResult = DialogResult.Cancel
            Me.Close()
            Exit Sub
        End If
    End Sub

    Private Sub btn_cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_cancel.Click
        ' The form closes with OK only when SaveBackup succeeds. On an empty folder or an error,
        ' it stays open for correction.
        If SaveBackup() Then
            Me.Opacity = 0.0
            Me.DialogResult = DialogResult.OK
            Me.Close()
            Exit Sub
        End If
    End Sub
End Class
