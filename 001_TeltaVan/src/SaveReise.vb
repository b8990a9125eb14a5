' Asks for a new company name and accepts it only if it is not empty, is not "neu" in any letter
' case, and has no matching .rkdb file in the data folder chosen from the registry. On OK, _close
' is set and the decrypted folder stays in _pfad for the caller. A confirmed cancel sets _ende
' instead.
Imports DevExpress.XtraEditors
Public Class SaveReise

    ''' <summary>
    ''' After a successful OK, this holds the decrypted folder in which the name was checked.
    ''' </summary>
    Public _pfad As String
    Public _close As Boolean = False
    Public _ende As Boolean = False

    Public Sub New()
        MyBase.New()

        'Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()

        'Fügen Sie Initialisierungen nach dem Aufruf von InitializeComponent() hinzu
    End Sub

    ''' <summary>
    ''' Creates the folder only when it is missing, so existing folders are left untouched.
    ''' </summary>
    Sub CreateFolder(ByVal Path As String)
        If System.IO.Directory.Exists(path) = False Then
            System.IO.Directory.CreateDirectory(path)
        End If
    End Sub

    Private Sub btn_ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ok.Click
        ' LCase makes the check case-insensitive, so "Neu" and "NEU" are rejected too.
        If txt_name.Text <> "" And LCase(txt_name.Text) <> "neu" Then
            Dim _status As Object
            Dim _appstyle As Integer
            Dim _crypto As New crypto
            Dim reg As New CReg

            reg.ReadValue(reg.HKeyCurrentUser, "Software\Jalsavel\Reisekosten_NET20_10", "AppVers", _status)
            _appstyle = CInt(_crypto.Decrypt(_status.ToString))
            ' A style of 0 takes the local path from HKLM. Any other value takes the LAN path from
            ' HKCU and first fills its System and Templates folders from PhysDBPath.
            If _appstyle = 0 Then
                reg.ReadValue(reg.HKeyLocalMachine, "Software\Jalsavel\Reisekosten_NET20_10", "LocalPath", _pfad)
                _pfad = _crypto.Decrypt(_pfad)
            Else
                reg.ReadValue(reg.HKeyCurrentUser, "Software\Jalsavel\Reisekosten_NET20_10", "LanPath", _pfad)
                CreateFolder(_crypto.Decrypt(_pfad) & "\System\")
                CreateFolder(_crypto.Decrypt(_pfad) & "\Templates\")
                CopyDirectory(PhysDBPath & "\System\", _crypto.Decrypt(_pfad) & "\System\")
                CopyDirectory(PhysDBPath & "\Templates\", _crypto.Decrypt(_pfad) & "\Templates\")
                ' _pfad only takes its decrypted form here; the lines above decrypt it on each
                ' use.
                _pfad = _crypto.Decrypt(_pfad)
            End If
            ' For the name Muster, the file tested is <folder>\Muster.rkdb; a match keeps the
            ' dialog open.
            If System.IO.File.Exists(_pfad & "\" & txt_name.Text.ToString & ".rkdb") = True Then
                XtraMessageBox.Show(Me, "Diese Firma existiert bereits, geben Sie einen anderen Namen ein!", "Firma existert bereits")
                Exit Sub
            End If
            _close = True
            Me.Opacity = 0
            Me.DialogResult = DialogResult.OK
            Me.Close()
        Else
            XtraMessageBox.Show(Me, "Sie müssen einen Namen zuweisen und die Firma kann nicht 'Neu' heißen.", "Keine Angaben")
        End If
    End Sub

    Private Sub btn_cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_cancel.Click
        If XtraMessageBox.Show(Me, "Möchten Sie das Programm beenden ohne die Firma zu speichern?", "Abbruch ohne Speichern", MessageBoxButtons.OKCancel) = _
        DialogResult.OK Then
            _ende = True
            Me.Opacity = 0
            Me.DialogResult = DialogResult.Cancel
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' A close that did not come through OK is reported as Cancel.
    ''' </summary>
    Private Sub SaveKasse_Closed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Closed
        If _close = False Then
            Me.Opacity = 0
            Me.DialogResult = DialogResult.Cancel
            Me.Close()
        End If
    End Sub

    Private Sub btn_cancel1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_cancel1.Click
        Me.Opacity = 0
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' The text is cleared on every focus gain, so a name typed before leaving the box is lost.
    ''' </summary>
    Private Sub txt_name_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_name.GotFocus
        txt_name.Text = ""
    End Sub

    Private Sub SaveKasse_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyData = Keys.Escape Then
            Me.Opacity = 0
            Me.DialogResult = DialogResult.Cancel
            Me.Close()
        End If
    End Sub
End Class
