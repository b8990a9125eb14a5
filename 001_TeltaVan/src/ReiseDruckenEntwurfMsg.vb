''' <summary>
''' Yes/No dialog whose buttons set the matching DialogResult and close it; when it closes with
''' chkNicht ticked, KeinEntwHinw is set for the logged-in user, both in the user table and in
''' UserLog.
''' </summary>
Public Class ReiseDruckenEntwurfMsg

    Private Sub btnJa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnJa.Click
        Me.DialogResult = Windows.Forms.DialogResult.Yes
        Me.Close()
    End Sub

    Private Sub btnNein_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNein.Click
        Me.DialogResult = Windows.Forms.DialogResult.No
        Me.Close()
    End Sub

    Private Sub ReiseDruckenEntwurfMsg_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        If chkNicht.Checked = True Then
            ' Single quotes in the user name are doubled so the Select filter stays valid. The
            ' first matching row is taken, so if no row matches, indexing the empty result throws.
            DBDaten.DSBenutzer.Tables(0).Select("Name='" & Replace(UserLog.UserName, "'", "''") & "'")(0)("KeinEntwHinw") = True
            DBDaten.Update_DSBenutzer(False)
            UserLog.KeinEntwHinw = True
        End If
    End Sub

    Private Sub ReiseDruckenEntwurfMsg_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The dialog tries to start with focus on No.
        btnNein.Focus()
    End Sub
End Class
