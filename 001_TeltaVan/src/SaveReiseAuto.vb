' Lets the user pick a storage directory for the company data and either save the current data
' there under a new name or pick an existing entry from a list. Load, btn_ok_Click and
' btn_ok_open_Click each read the encrypted AppVers value from the application's registry key and
' decrypt it into a mode number, which decides whether the directory comes from the local machine
' hive or the current user hive. Both buttons leave the public fields _pfad and _exist set, and
' the chosen name in txt_name, before closing with DialogResult OK.
Imports System.IO
Public Class SaveReiseAuto
    ''' <summary>
    ''' Holds the decrypted target directory, overwritten each time one of the handlers reads the
    ''' registry.
    ''' </summary>
    Public _pfad As String
    ''' <summary>
    ''' Stays False after a new save through btn_ok and becomes True only when an existing entry is
    ''' opened through btn_ok_open.
    ''' </summary>
    Public _exist As Boolean = False
    Private Sub SaveReiseAuto_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Dim crypt As crypto = New crypto()
            Dim reg As CReg = New CReg()
            Dim CustomerNr As Integer
            Dim data As Object
            reg.ReadValue(reg.HKeyCurrentUser, "Software\Jalsavel\Reisekosten_NET20_10", "AppVers", data)
            ' The decrypted string is implicitly converted to Integer, so 0 selects the LocalPath
            ' value under HKLM and any other number selects LanPath under HKCU; a non-numeric
            ' result throws and lands in the outer Catch.
            CustomerNr = crypt.Decrypt(data.ToString())
            _exist = False
            If CustomerNr = 0 Then
                reg.ReadValue(reg.HKeyLocalMachine, "Software\Jalsavel\Reisekosten_NET20_10", "LocalPath", _pfad)
                _pfad = crypt.Decrypt(_pfad)
            Else
                reg.ReadValue(reg.HKeyCurrentUser, "Software\Jalsavel\Reisekosten_NET20_10", "LanPath", _pfad)
                _pfad = crypt.Decrypt(_pfad)
            End If
            Dim filesystem As DirectoryInfo = New DirectoryInfo(_pfad)
            Dim files As FileInfo()
            Dim pftsave As FileInfo
            Dim i As Integer = 0
            ListBoxControl1.Items.Clear()
            ' GetFiles throws when the decrypted directory is missing or unreachable, which shows
            ' the outer "connection not reachable" message instead of an empty list.
            files = filesystem.GetFiles()
            For Each pftsave In files
                Try
                    ' The exclusion compares case-sensitively, so for files "Neu.rkdb",
                    ' "Meier.rkdb" and "notes.txt" only "Meier" is listed and i ends at 1.
                    If Not (pftsave.Name = "Neu.rkdb") = True And pftsave.Name.EndsWith(".rkdb") Then
                        ' Replace strips every ".rkdb" occurrence, not just the suffix, so
                        ' "A.rkdb.rkdb" appears as "A".
                        ListBoxControl1.Items.Add(Replace(pftsave.Name, ".rkdb", ""))
                        i = i + 1
                    End If
                Catch ex As Exception
                    DevExpress.XtraEditors.XtraMessageBox.Show(Me, ex.ToString, ex.Source)
                End Try
            Next
            ' The form stays short when nothing was listed and grows to show the list otherwise,
            ' with the first entry preselected.
            If i = 0 Then
                Me.Height = 192
            Else
                Me.Height = 360
                ListBoxControl1.SelectedIndex = 0
            End If
        Catch
            DevExpress.XtraEditors.XtraMessageBox.Show(Me, "Wahrscheinlich ist die Datenverbindung nicht erreichbar." & vbCrLf & "Bitte starten Sie das Programm neu und prüfen Sie die Verfügbarkeit Ihrer Verbindung zum Server oder Verzeichnis.")
        End Try
    End Sub

    ''' <summary>
    ''' CreateDirectory also creates any missing parent folders, and the Exists check makes a repeat
    ''' call do nothing.
    ''' </summary>
    Public Sub CreateFolder(ByVal Path As String)
        If Not System.IO.Directory.Exists(Path) Then
            System.IO.Directory.CreateDirectory(Path)
        End If
    End Sub

    Private Sub btn_ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ok.Click
        ' LCase makes the reserved-name check case-insensitive, so "NEU" and "neu" are both
        ' rejected along with an empty name.
        If txt_name.Text <> "" And Not LCase(txt_name.Text) = "neu" Then
            Dim crypt As crypto = New crypto()
            Dim reg As CReg = New CReg()
            Dim CustomerNr As Integer
            Dim data As Object
            reg.ReadValue(reg.HKeyCurrentUser, "Software\Jalsavel\Reisekosten_NET20_10", "AppVers", data)
            CustomerNr = crypt.Decrypt(data.ToString())
            _exist = False
            If CustomerNr = 0 Then
                reg.ReadValue(reg.HKeyLocalMachine, "Software\Jalsavel\Reisekosten_NET20_10", "LocalPath", _pfad)
                _pfad = crypt.Decrypt(_pfad)
            Else
                reg.ReadValue(reg.HKeyCurrentUser, "Software\Jalsavel\Reisekosten_NET20_10", "LanPath", _pfad)
                _pfad = crypt.Decrypt(_pfad)
            End If
            ' The name only decides whether to ask before overwriting; the copy below always
            ' copies the whole Daten.PhysDBPath directory into _pfad.
            If IO.File.Exists(_pfad & "\" & txt_name.Text.ToString & ".rkdb") Then
                ' Answering No returns with the dialog still open, so the user can enter a
                ' different name.
                If DevExpress.XtraEditors.XtraMessageBox.Show(Me, "Diese Firma existiert bereits im neuen Datenpfad. Soll die Firma überschrieben werden?", "Aktion bestätigen", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.No Then Exit Sub
                Hilfsfunktionen.CopyDirectory(Daten.PhysDBPath, _pfad)
            Else
                Hilfsfunktionen.CopyDirectory(Daten.PhysDBPath, _pfad)
            End If
            ' Making the form fully transparent before Close hides it at once, while the caller
            ' reads DialogResult.
            Me.Opacity = 0.0R
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        Else
            DevExpress.XtraEditors.XtraMessageBox.Show(Me, "Sie müssen einen Namen zuweisen und die Firma kann nicht 'Neu' heißen.", "Keine Angaben")
        End If
    End Sub

    Private Sub btn_cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If DevExpress.XtraEditors.XtraMessageBox.Show(Me, "Möchten Sie das Programm beenden ohne die Firma zu speichern?", "Abbruch ohne Speichern", MessageBoxButtons.OKCancel) = Windows.Forms.DialogResult.OK Then
            Me.Opacity = 0.0R
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
            Me.Close()
        End If
    End Sub

    Private Sub btn_ok_open_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ok_open.Click
        Try

            ' SelectedValue is Nothing when the list is empty, which happens when Load found no
            ' matching files.
            If Not ListBoxControl1.SelectedValue Is Nothing Then
                Dim crypt As crypto = New crypto()
                Dim reg As CReg = New CReg()
                Dim CustomerNr As Integer
                Dim data As Object
                reg.ReadValue(reg.HKeyCurrentUser, "Software\Jalsavel\Reisekosten_NET20_10", "AppVers", data)
                CustomerNr = crypt.Decrypt(data.ToString())
                _exist = True
                txt_name.Text = ListBoxControl1.SelectedValue.ToString
                If CustomerNr = 0 Then
                    reg.ReadValue(reg.HKeyLocalMachine, "Software\Jalsavel\Reisekosten_NET20_10", "LocalPath", _pfad)
                    _pfad = crypt.Decrypt(_pfad)
                Else
                    reg.ReadValue(reg.HKeyCurrentUser, "Software\Jalsavel\Reisekosten_NET20_10", "LanPath", _pfad)
                    ' This must run before the next line, because both calls decrypt the
                    ' still-encrypted registry value; reversing them would decrypt an
                    ' already-decrypted path.
                    Hilfsfunktionen.CopyDirectory(Daten.PhysDBPath, crypt.Decrypt(_pfad))
                    _pfad = crypt.Decrypt(_pfad)
                End If
                Me.Opacity = 0.0R
                Me.DialogResult = Windows.Forms.DialogResult.OK
                Me.Close()
            Else
                DevExpress.XtraEditors.XtraMessageBox.Show(Me, "Sie müssen eine Firma auswählen!", "Keine Angaben")
            End If
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try
    End Sub


End Class
