' Offers a program update check in two modes. StartVersion runs CheckOnline on a low-priority
' background STA thread that queries the update source without user input. When a newer version is
' reported, it shows a CheckUpdateDownload dialog; otherwise it closes the form through RunOnUi.
' The buttons drive an interactive check on the UI thread that fills the labels, followed by an
' optional download and install. Every path sets the same three AutoUpdate values from Path and
' CheckFile before its call, and a successful UpdateFiles ends the process with End.
Imports System.IO
Imports DevExpress.XtraEditors
Imports System.Threading
Imports System.Data.OleDb
Imports GalraLix.UI
Imports GalraLixFTPClient

Public Class CheckUpdate
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Thread created by StartVersion; CheckOnline aborts it after posting Close to the UI thread.
    ''' </summary>
    Private tt As Thread

    ''' <summary>
    ''' Computed once when the form is constructed and ensures a trailing separator: "updates"
    ''' becomes "updates/", while "updates/" or "updates\" stay unchanged. IIf evaluates both
    ''' branches, so the concatenation is built in every case.
    ''' </summary>
    Public Path As String = IIf(Setup.UpdatePath.EndsWith("/") Or Setup.UpdatePath.EndsWith("\"), Setup.UpdatePath, Setup.UpdatePath & "/")
    ''' <summary>
    ''' File name passed to AutoUpdate as UpdateFileName for each check and update.
    ''' </summary>
    Public CheckFile As String = "Update.txt"

    Public Sub New()
        MyBase.New()

        'Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()

        'Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
        btn_check.Visible = True

    End Sub

    ''' <summary>
    ''' STA is required because CheckOnline may open a modal dialog on this thread. IsBackground
    ''' lets the process exit without waiting for the thread.
    ''' </summary>
    Public Sub StartVersion()
        tt = New Thread(AddressOf CheckOnline)
        tt.IsBackground = True
        tt.Priority = System.Threading.ThreadPriority.Lowest
        tt.SetApartmentState(ApartmentState.STA)
        tt.Start()
    End Sub

    Private Sub CheckOnline()
        Try
            Application.DoEvents()
            AutoUpdate.RemotePath = Path
            AutoUpdate.UpdateFileName = CheckFile
            AutoUpdate.ErrorMessage = "Fehler bei der Verbindung zum Server."

            ' The result is read three ways. Empty means no newer version, text starting with
            ' "Fehler" is treated as an error, and any other text is shown as the new version in
            ' the download dialog.
            Dim txt As String = AutoUpdate.CheckAutoFiles("")
            If txt <> "" Then
                If txt.StartsWith("Fehler") Then
                    ' Close is posted to the UI thread before the worker aborts itself, so the
                    ' form still closes even though this thread stops here.
                    RunOnUi(AddressOf Close)
                    Try
                        System.Threading.Thread.Sleep(1)
                        tt.Abort()
                    Catch
                    End Try

                Else
                    Dim fm As New CheckUpdateDownload
                    fm.Label4.Text = txt.ToString

                    ' The dialog is modal on this worker thread. OK with _art 2 leads to the
                    ' install. OK with any other _art value falls through to EnableButtons without
                    ' installing. Any other dialog result closes the form.
                    If fm.ShowDialog = DialogResult.OK Then
                        If fm._art = 2 Then
                            ' With UpgradeKosten set, the user must confirm the paid upgrade; any
                            ' answer but Yes returns at once.
                            If UpgradeKosten Then
                                If XtraMessageBox.Show("Hinweis auf kostenpflichtiges Upgrade: Wollen Sie wirklich das Upgrade auf die neue Programmversion installieren lassen?" & vbNewLine & _
                                                       "Mit der Installation wird Ihre bisherige Installation überschrieben." & vbNewLine & _
                                                       "Ohne gültigen Lizenzkey kann die neue Version 30 Tage lang kostenfrei genutzt werden." & vbNewLine & _
                                                       "Wollen Sie die Upgradeinstallation jetzt starten?", "Download und Installation...", MessageBoxButtons.YesNo) <> Windows.Forms.DialogResult.Yes Then Exit Sub

                            End If
                            AutoUpdate.RemotePath = Path
                            AutoUpdate.UpdateFileName = CheckFile
                            AutoUpdate.ErrorMessage = "Fehler bei der Verbindung zum Server."
                            ' End stops the whole application immediately once UpdateFiles reports
                            ' success.
                            If AutoUpdate.UpdateFiles(True) Then
                                End
                            End If
                        End If
                    Else
                        RunOnUi(AddressOf Close)
                        Try
                            System.Threading.Thread.Sleep(1)
                            tt.Abort()
                        Catch
                        End Try
                    End If

                End If

            Else
                RunOnUi(AddressOf Close)
                Try
                    System.Threading.Thread.Sleep(1)
                    tt.Abort()
                Catch
                End Try
            End If
            ' Reached after the dialog returned OK without an install that ended the process; the
            ' re-enable is posted to the UI thread.
            RunOnUi(AddressOf EnableButtons)
        Catch ex As Exception
            RunOnUi(AddressOf Close)
            Try
                System.Threading.Thread.Sleep(1)
                tt.Abort()
            Catch
            End Try
        End Try


    End Sub

    ''' <summary>
    ''' Runs m on the form's UI thread. From a worker thread it is posted asynchronously with
    ''' BeginInvoke, so the caller does not wait; on the UI thread it runs directly.
    ''' </summary>
    Private Sub RunOnUi(ByVal m As MethodInvoker)
        If Me.InvokeRequired Then
            Me.BeginInvoke(m)
        Else
            m()
        End If
    End Sub

    Private Sub EnableButtons()
        btn_cancel.Enabled = True
        btn_check.Enabled = True
    End Sub


    ''' <summary>
    ''' Interactive check on the UI thread, so the form does not respond during CheckFiles. The
    ''' buttons are disabled first so they cannot be clicked again mid-check.
    ''' </summary>
    Private Sub btn_check_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_check.Click
        Try
            btn_check.Visible = False
            btn_cancel.Enabled = False
            btn_check.Enabled = False
            btn_downloadinstall.Visible = False


            AutoUpdate.RemotePath = Path
            AutoUpdate.UpdateFileName = CheckFile
            AutoUpdate.ErrorMessage = "Fehler bei der Verbindung zum Server."

            ' Same three-way reading as in CheckOnline, but through CheckFiles. Errors are shown
            ' in a message box instead of closing the form.
            Dim txt As String = AutoUpdate.CheckFiles("")
            If txt <> "" Then
                If txt.StartsWith("Fehler") Then
                    Label4.Visible = False
                    Label5.Visible = False
                    Label6.Visible = False

                    btn_downloadinstall.Visible = False
                    XtraMessageBox.Show(Me, txt)
                Else
                    Label4.Visible = True
                    Label5.Visible = True
                    Label6.Visible = True

                    btn_downloadinstall.Visible = True
                    btn_downloadinstall.Enabled = True
                    btn_downloadinstall.Focus()
                    Label4.Text = txt

                    Label6.Text = "Es liegt eine neue Programmversion zum Download auf unserem Server."
                    ' The upgrade-cost label appears only when UpgradeKosten is set, matching the
                    ' confirmation asked in btn_downloadinstall_Click.
                    If UpgradeKosten Then
                        Me.LabUpgradekosten.Visible = True
                    Else
                        Me.LabUpgradekosten.Visible = False
                    End If

                End If
            Else
                Label4.Visible = True
                Label5.Visible = True
                ' With no newer version, Label4 shows AutoUpdate._remversion instead of the
                ' returned text.
                Label4.Text = AutoUpdate._remversion.ToString
                btn_downloadinstall.Visible = False
                Label6.Visible = True
                Label6.Text = "Sie haben die aktuellste Version. Ein erneuter Download ist nicht nötig."

            End If
            ' Buttons are re-enabled on every outcome. btn_check stays hidden from here on,
            ' because it was hidden at the start and nothing makes it visible again.
            btn_cancel.Enabled = True
            btn_check.Enabled = True
            Application.DoEvents()
        Catch ex As Exception
            ' Any exception restores the buttons and shows the full exception text, with its
            ' source as the caption.
            btn_cancel.Enabled = True
            btn_check.Enabled = True
            Application.DoEvents()
            XtraMessageBox.Show(Me, ex.ToString, ex.Source)
            Exit Sub
        End Try
    End Sub

    Private Sub CheckUpdate_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Result labels and the install button stay hidden until a check has something to show;
        ' Label3 gets the running program's version.
        Label4.Visible = False
        Label5.Visible = False
        Label6.Visible = False

        btn_downloadinstall.Visible = False

        Label3.Text = Application.ProductVersion
    End Sub

   
    ''' <summary>
    ''' Asks for confirmation of the paid upgrade when UpgradeKosten is set, locks all buttons, then
    ''' runs UpdateFiles. Success ends the process; otherwise control returns with cancel and check
    ''' enabled.
    ''' </summary>
    Private Sub btn_downloadinstall_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_downloadinstall.Click
        Try
            If UpgradeKosten Then
                If XtraMessageBox.Show(Me, "Wollen Sie wirklich das Upgrade auf die neue Programmversion installieren lassen?" & vbNewLine & _
                                       "Mit der Installation wird Ihre bisherige Installation überschrieben." & vbNewLine & _
                                       "Ohne gültigen Lizenzkey kann die neue Version 30 Tage lang kostenfrei genutzt werden." & vbNewLine & _
                                       "Wollen Sie die Upgradeinstallation jetzt starten?", "Download und Installation...", MessageBoxButtons.YesNo) <> Windows.Forms.DialogResult.Yes Then Exit Sub

            End If
            btn_check.Enabled = False
            btn_cancel.Enabled = False
            btn_downloadinstall.Enabled = False
            Application.DoEvents()
            AutoUpdate.RemotePath = Path
            AutoUpdate.UpdateFileName = CheckFile
            AutoUpdate.ErrorMessage = "Fehler bei der Verbindung zum Server."
            If AutoUpdate.UpdateFiles(True) Then
                End
            End If
            btn_cancel.Enabled = True
            btn_check.Enabled = True
            Application.DoEvents()
        Catch ex As Exception
            ' On an exception only cancel is re-enabled before the details are shown.
            btn_cancel.Enabled = True
            Application.DoEvents()
            XtraMessageBox.Show(Me, ex.ToString, ex.Source)
            Exit Sub
        End Try
    End Sub

    Private Sub btn_cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_cancel.Click
        ' Opacity 0 hides the form at once. DialogResult Cancel is what a caller using ShowDialog
        ' receives.
        Me.Opacity = 0
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub
End Class
