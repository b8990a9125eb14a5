' Online file browser: lists the files of the data-centre FTP account (access data as set under Online > Einstellungen) and downloads a chosen file.
Public Class FTPBrowser
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' The current remote folder. It always starts at "/" and ends with "/", because every change
    ''' either appends "/" or cuts right after a slash.
    ''' </summary>
    Private _pfad As String = "/"
    ''' <summary>
    ''' Set once in the Shown handler. It stays Nothing when no access data exist, and the form then
    ''' closes.
    ''' </summary>
    Private _ftp As GalraLixFTPClient.Utilities.FTP.FTPclient
    Private lbl_pfad As New DevExpress.XtraEditors.LabelControl
    Friend WithEvents ListBoxControl1 As New DevExpress.XtraEditors.ListBoxControl
    Friend WithEvents btn_hoch As New DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btn_refresh As New DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btn_download As New DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btn_close As New DevExpress.XtraEditors.SimpleButton

    Public Sub New()
        Text = "Online-Dateien (FTP)"
        StartPosition = FormStartPosition.CenterParent
        ClientSize = New Size(480, 380)
        lbl_pfad.SetBounds(10, 10, 460, 16)
        ListBoxControl1.SetBounds(10, 32, 460, 300)
        btn_hoch.SetBounds(10, 344, 90, 26) : btn_hoch.Text = "Nach oben"
        btn_refresh.SetBounds(106, 344, 90, 26) : btn_refresh.Text = "Aktualisieren"
        btn_download.SetBounds(284, 344, 90, 26) : btn_download.Text = "Herunterladen"
        btn_close.SetBounds(380, 344, 90, 26) : btn_close.Text = "Schließen"
        btn_close.DialogResult = DialogResult.Cancel
        CancelButton = btn_close
        Controls.AddRange(New Control() {lbl_pfad, ListBoxControl1, btn_hoch, btn_refresh, btn_download, btn_close})
    End Sub

    ' FTP client with the access data of Online > Einstellungen (as Form1 reads them); Nothing when none are set.
    Friend Shared Function Zugang(ByVal owner As IWin32Window, ByVal caption As String) As GalraLixFTPClient.Utilities.FTP.FTPclient
        If Einstellungen.getKonfigMandant("FTPUser") = "" Then
            DevExpress.XtraEditors.XtraMessageBox.Show(owner, "Bitte hinterlegen Sie zuerst Ihre Zugriffsdaten unter 'Online > Einstellungen'.", caption)
            Return Nothing
        End If
        Dim cc As New crypto
        Dim pwd As String = Einstellungen.getKonfigMandant("FTPPassword")
        If pwd = "" Then pwd = cc.Decrypt("")
        Dim ftp As New GalraLixFTPClient.Utilities.FTP.FTPclient(cc.Decrypt(""), cc.Decrypt("rKOryOsCLYA=") & "-rk-" & Einstellungen.getKonfigMandant("FTPUser"), pwd)
        ' Passive mode makes the client, not the server, open the data connections.
        ftp.UsePassive = True
        Return ftp
    End Function

    Private Sub FTPBrowser_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown
        ' Connecting on Shown means the form is already visible when Zugang's message appears.
        ' Close then ends it when no access data exist.
        _ftp = Zugang(Me, Text)
        If _ftp Is Nothing Then
            Close()
        Else
            FillList()
        End If
    End Sub

    ''' <summary>
    ''' Relists _pfad from scratch on every call. A connection error leaves the list empty and shows
    ''' a message. Finally restores the cursor either way.
    ''' </summary>
    Private Sub FillList()
        lbl_pfad.Text = "Ordner: " & _pfad
        ListBoxControl1.Items.Clear()
        Cursor = Cursors.WaitCursor
        Try
            For Each fi As GalraLixFTPClient.Utilities.FTP.FTPfileInfo In _ftp.ListDirectoryDetail(_pfad)
                ' Each entry is wrapped in Eintrag, so the list box shows its ToString text while
                ' the selection still carries the full file info.
                ListBoxControl1.Items.Add(New Eintrag(fi))
            Next
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(Me, "Die Verbindung konnte nicht hergestellt werden! Bitte überprüfen Sie Ihre Zugriffsdaten." & vbCrLf & ex.Message, Text)
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub btn_refresh_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_refresh.Click
        FillList()
    End Sub

    Private Sub btn_hoch_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_hoch.Click
        If _pfad = "/" Then Return
        ' Cuts after the second-to-last slash. "/a/b/" trims to "/a/b", whose last "/" is at index
        ' 2, so the result is "/a/". From "/a/" it becomes "/".
        _pfad = _pfad.Substring(0, _pfad.TrimEnd("/"c).LastIndexOf("/"c) + 1)
        FillList()
    End Sub

    ''' <summary>
    ''' The button and a double click share this handler. A folder entry is opened instead of
    ''' downloaded, and with nothing selected the user is prompted.
    ''' </summary>
    Private Sub btn_download_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_download.Click, ListBoxControl1.DoubleClick
        Dim it = TryCast(ListBoxControl1.SelectedItem, Eintrag)
        If it Is Nothing Then
            DevExpress.XtraEditors.XtraMessageBox.Show(Me, "Bitte wählen Sie eine Datei aus.", Text)
            Return
        End If
        If it.Info.FileType = GalraLixFTPClient.Utilities.FTP.FTPfileInfo.DirectoryEntryTypes.Directory Then
            _pfad = it.Info.FullName & "/"
            FillList()
            Return
        End If
        Using sd As New SaveFileDialog
            ' The remote file name is offered as the default. Cancelling the dialog ends the
            ' handler before any transfer.
            sd.FileName = it.Info.Filename
            If sd.ShowDialog(Me) <> DialogResult.OK Then Return
            Try
                Cursor = Cursors.WaitCursor
                _ftp.Download(it.Info.FullName, sd.FileName, True)
                Cursor = Cursors.Default
                DevExpress.XtraEditors.XtraMessageBox.Show(Me, "Die Datei wurde gespeichert: " & sd.FileName, Text)
            Catch ex As Exception
                ' The cursor is reset in both paths, because this Try has no Finally.
                Cursor = Cursors.Default
                DevExpress.XtraEditors.XtraMessageBox.Show(Me, "Die Datei konnte nicht heruntergeladen werden." & vbCrLf & ex.Message, Text)
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Keeps one FTP entry and supplies the list box's display text.
    ''' </summary>
    Private Class Eintrag
        Public ReadOnly Info As GalraLixFTPClient.Utilities.FTP.FTPfileInfo
        Public Sub New(ByVal fi As GalraLixFTPClient.Utilities.FTP.FTPfileInfo)
            Info = fi
        End Sub
        Public Overrides Function ToString() As String
            ' Folders show in brackets. Files show their size in KB with one decimal, formatted by
            ' the current culture: 2560 bytes gives 2560/1024 = 2.5.
            If Info.FileType = GalraLixFTPClient.Utilities.FTP.FTPfileInfo.DirectoryEntryTypes.Directory Then Return "[" & Info.Filename & "]"
            Return Info.Filename & "   (" & Format(Info.Size / 1024, "#,##0.0") & " KB, " & Info.FileDateTime & ")"
        End Function
    End Class
End Class
