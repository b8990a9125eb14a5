''' <summary>
''' A dialog that loads per-client settings for automatic numbering into its editors and writes them
''' back when the confirm button is clicked. On load, an empty format falls back to "%n" and
''' counters that fail integer conversion show 0. Saving converts both counters first, stores them,
''' then stores the format and active flag and mirrors that flag into gl_autonummer. It then calls
''' Update_DSEinstellungen(True) and closes with OK. Escape closes with Cancel and stores nothing.
''' </summary>
Public Class AutoNummer

    Private Sub AutoNummer_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            DSEinstellungen = CreateDSEinstellungen()

            txFibuBeleg.Text = getKonfigMandant("FirmendatenFibuBeleg")

            txt_format.Text = getKonfigMandant("AutoNummerFormat")
            If txt_format.Text = "" Then txt_format.Text = "%n"

            ' Only the exact text "True" ticks the box, so a missing or differently cased value
            ' leaves it in its designed state.
            If getKonfigMandant("AutoNummerAktiv") = "True" Then
                CheckEdit1.Checked = True
            End If

            Try
                ' CInt throws on empty or non-numeric text, so the catch shows 0. For example, a
                ' stored "12" shows 12 and an unset value shows 0.
                txt_lfd.Text = CInt(getKonfigMandant("LfdAutoNummer"))
            Catch ex As Exception
                txt_lfd.Text = 0
            End Try
            Try
                txStellen.Text = CInt(getKonfigMandant("AutoNummerStellen"))
            Catch ex As Exception
                txStellen.Text = 0
            End Try


            Label3.Text = "Folgende Eingaben werden automatisch ersetzt:" + vbCrLf + "%n ... Nummer der Reise" + vbCrLf + "%j ... Jahr der Reise z.B. 10 (%J wird zu 2010)"

        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try
    End Sub

    ''' <summary>
    ''' A failed number conversion shows a message and stops saving before any value is written.
    ''' The dialog stays open.
    ''' </summary>
    Private Sub SimpleButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton1.Click
        Try


            Dim intaux As Integer
            Try

                Dim intLfd As Integer = CInt(txt_lfd.Text)
                intaux = CInt(txStellen.Text)

                setKonfigMandant("FirmendatenFibuBeleg", txFibuBeleg.Text)

                setKonfigMandant("LfdAutoNummer", intLfd)

                setKonfigMandant("AutoNummerStellen", intaux)

            Catch ex As Exception
                DevExpress.XtraEditors.XtraMessageBox.Show("Sie können nur numerische Werte bei der lfd. Nummer / Anzahl Stellen eingeben!")
                txt_lfd.Focus()
                Return
            End Try
            If CheckEdit1.Checked = True Then
                ' An empty format is rejected only when numbering is active. By this point the
                ' counters and FibuBeleg are already stored, even though the dialog stays open.
                If txt_format.Text = "" Then
                    DevExpress.XtraEditors.XtraMessageBox.Show(Me, "Sie  müssen ein Format eingeben!")
                    Return
                Else
                    setKonfigMandant("AutoNummerFormat", txt_format.Text)
                    setKonfigMandant("AutoNummerAktiv", "True")
                    gl_autonummer = True
                End If
            Else
                ' When numbering is off, the format text is not stored, so a previously saved
                ' format remains in the settings.
                setKonfigMandant("AutoNummerAktiv", "False")
                gl_autonummer = False
            End If
            ' This runs only after every setting above has been stored.
            Update_DSEinstellungen(True)
            Me.Opacity = 0
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try
    End Sub

    Private Sub btn_reset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_reset.Click

    End Sub

    Private Sub AutoNummer_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyData = Keys.Escape Then
            Me.Opacity = 0
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
            Me.Close()
        End If
    End Sub

    Private Sub txt_lfd_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_lfd.EditValueChanged
        Try
            Dim intaux As Integer
            ' The converted value is discarded; the conversion only tests the text. Clearing the
            ' field makes CInt fail and shows the message on that change.
            intaux = CInt(txt_lfd.Text)
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show("Sie können nur numerische Werte bei der lfd. Nummer eingeben!")
            txt_lfd.Focus()
        End Try
    End Sub

    Private Sub txStellen_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txStellen.EditValueChanged
        Try
            Dim intaux As Integer
            ' The digit count is checked the same way as the running number, on every edit.
            intaux = CInt(txStellen.Text)
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show("Sie können nur numerische Werte bei der Anzahl Stellen eingeben!")
            txStellen.Focus()
        End Try
    End Sub
End Class
