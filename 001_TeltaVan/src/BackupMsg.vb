''' <summary>
''' Shows a backup reminder in one of two texts, chosen by the flag given to the constructor:
''' internal backup in use, or no backup set up. Yes returns DialogResult.Yes and No returns No,
''' leaving the caller to act on it. On close, a ticked checkbox stores KeinBackupHinw for the
''' current user, writes DSBenutzer back and sets UserLog.KeinEntwHinw.
''' </summary>
Public Class BackupMsg
    Dim bInternDS As Boolean
    Public Sub New(ByVal bInternKonfig As Boolean)
        MyBase.New()
        'Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()
        bInternDS = bInternKonfig
    End Sub

    Private Sub BackupMsg_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        If chkNicht.Checked = True Then
            If bInternDS = True Then
                ' Single quotes are doubled to keep the Select filter valid, e.g. O'Neil gives
                ' Name='O''Neil'; (0) needs at least one matching row. The value is 2 for internal
                ' backup and 1 otherwise.
                DBDaten.DSBenutzer.Tables(0).Select("Name='" & Replace(UserLog.UserName, "'", "''") & "'")(0)("KeinBackupHinw") = 2
            Else
                DBDaten.DSBenutzer.Tables(0).Select("Name='" & Replace(UserLog.UserName, "'", "''") & "'")(0)("KeinBackupHinw") = 1
            End If
            Call DBDaten.Update_DSBenutzer(False)
            UserLog.KeinEntwHinw = True
        End If
    End Sub

    Private Sub BackupMsg_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If bInternDS = True Then
            lbHinw.Text = "Sie benutzen die interne Datensicherung." & vbNewLine
            lbHinw.Text &= "Darüber hinaus sollten Sie die Daten auf einen weiteren Datenträger sichern."
            ' With internal backup nothing is offered, so only the No button remains, labelled OK,
            ' and closing returns No.
            btnJa.Visible = False
            btnNein.Text = "OK"
        Else
            lbHinw.Text = "Sie haben keine Datensicherung eingestellt." & vbNewLine
            lbHinw.Text &= "Es wird dringend empfohlen, die Daten regelmäßig zu sichern!" & vbNewLine & vbNewLine
            lbHinw.Text &= "Darüber hinaus sollten Sie die Daten auf einen weiteren Datenträger sichern."
            ' The configure question and the Yes button are kept only when the user holds the
            ' EinstellBackup right; otherwise only OK is offered.
            If DBDaten.CheckZugriff("EinstellBackup") = True Then
                lbHinw.Text &= vbNewLine & vbNewLine
                lbHinw.Text &= "Möchten Sie die Datensicherung jetzt konfigurieren?"
            Else
                btnJa.Visible = False
                btnNein.Text = "OK"
            End If

        End If
    End Sub

    Private Sub btnJa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnJa.Click
        Me.DialogResult = Windows.Forms.DialogResult.Yes
        Me.Close()
    End Sub

    Private Sub btnNein_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNein.Click
        Me.DialogResult = Windows.Forms.DialogResult.No
        Me.Close()
    End Sub
End Class
