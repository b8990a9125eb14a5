''' <summary>
''' Dialog for editing the company details (company, first name, last name, street, postal code,
''' city) and, outside the private program variant, a company logo, all read from and written to
''' per-tenant configuration. Load fills the fields from configuration. OK refuses an empty company
''' name, saves each field, stores or clears the logo, copies a set logo onto the main window's
''' picture, then closes with OK. Cancel and Escape also refuse while the company name is empty.
''' Enter runs the same path as the OK button.
''' </summary>
Public Class Firmendaten
    ''' <summary>
    ''' Public so the caller can set it before showing the form; when true, Load hides the control
    ''' box and the cancel button, and Escape does nothing.
    ''' </summary>
    Public _mustset As Boolean = False
    ''' <summary>
    ''' Lets OK tell an empty logo editor caused by a failed read apart from one the user cleared,
    ''' so a stored logo is not erased just because it could not be read.
    ''' </summary>
    Private _logoLoadFailed As Boolean = False
    Private Sub Firmendaten_Load( _
    ByVal sender As System.Object, _
    ByVal e As System.EventArgs) _
    Handles MyBase.Load

        Try

            If _mustset Then
                Me.ControlBox = False
                btn_cancel.Visible = False
            End If

            Firma.Text = getKonfigMandant("FirmendatenFirma")
            Vorname.Text = getKonfigMandant("FirmendatenVorname")
            Nachname.Text = getKonfigMandant("FirmendatenNachname")
            Straße.Text = getKonfigMandant("FirmendatenStraße")
            PLZ.Text = getKonfigMandant("FirmendatenPLZ")
            Ort.Text = getKonfigMandant("FirmendatenOrt")

            ' Reset on every load, because Load is also re-run from OK after a failed settings
            ' update.
            _logoLoadFailed = False
            ' Logo errors are caught here on their own, so the text fields stay filled even if the
            ' stored logo cannot be read.
            Try
                If gl_programmVariante <> Variante.Privat Then
                    FirmenLogo.EditValue = getKonfigFirmenDatenLogo("FirmendatenFirmenlogo")
                End If
            Catch
                _logoLoadFailed = True
            End Try

            ' In the private variant no logo is loaded, and the group box and the form are set to
            ' fixed, smaller heights.
            If gl_programmVariante = Variante.Privat Then
                GroupControl1.Height = 201
                Me.Height = 248
            End If

        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.ToString, ex.Source)
        End Try

    End Sub
    Private Sub btn_cancel_Click( _
    ByVal sender As System.Object, _
    ByVal e As System.EventArgs) _
    Handles btn_cancel.Click

        If Firma.Text.ToString = "" Then
            DevExpress.XtraEditors.XtraMessageBox.Show(Me, "Der Firmenname muß belegt werden!")
        Else
            ' Making the form transparent hides it at once, before Close finishes.
            Me.Opacity = 0
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
            Me.Close()
        End If

    End Sub
    Private Sub btn_ok_Click( _
    ByVal sender As System.Object, _
    ByVal e As System.EventArgs) _
    Handles btn_ok.Click

        Try

            If Firma.Text.ToString = "" Then
                DevExpress.XtraEditors.XtraMessageBox.Show(Me, "Der Firmenname muß belegt werden!")
            Else
                setKonfigMandant("FirmendatenFirma", Firma.Text.ToString())
                setKonfigMandant("FirmendatenVorname", Vorname.Text.ToString())
                setKonfigMandant("FirmendatenNachname", Nachname.Text.ToString())
                setKonfigMandant("FirmendatenStraße", Straße.Text.ToString())
                setKonfigMandant("FirmendatenPLZ", PLZ.Text.ToString())
                setKonfigMandant("FirmendatenOrt", Ort.Text.ToString())

                ' An empty logo clears the stored logo unless it failed to load; a set one is also shown on the main
                ' window, which hides its picture if assigning fails.
                If Not FirmenLogo.EditValue Is Nothing Then
                    setKonfigFirmenDatenLogo("FirmendatenFirmenlogo", FirmenLogo.EditValue)
                    Try
                        MainForm.PictureEdit2.Visible = True
                        MainForm.PictureEdit2.EditValue = FirmenLogo.EditValue
                    Catch
                        MainForm.PictureEdit2.Visible = False
                    End Try

                ElseIf Not _logoLoadFailed Then
                    setKonfigFirmenDatenLogo("FirmendatenFirmenlogo", Nothing)
                End If

                ' When Update_DSEinstellungen(True) returns False, the fields are reloaded from
                ' configuration. The dialog still closes with OK afterwards.
                If Not Update_DSEinstellungen(True) Then
                    Firmendaten_Load(Me, EventArgs.Empty)
                End If

                Me.Opacity = 0
                Me.DialogResult = Windows.Forms.DialogResult.OK
                Me.Close()
            End If
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.ToString, ex.Source)
        End Try
    End Sub
    ''' <summary>
    ''' The chosen path is shown as the editor's text. The image is loaded with Image.FromFile only
    ''' if the file still exists.
    ''' </summary>
    Private Sub GoFirmenlogo_Click( _
    ByVal sender As System.Object, _
    ByVal e As System.EventArgs)

        OFD.CheckFileExists = True
        OFD.Title = "Bilder suchen"
        If OFD.ShowDialog() = Windows.Forms.DialogResult.OK Then
            FirmenLogo.Text = OFD.FileName.ToString
            FirmenLogo.Focus()
            Dim dateiname As String = OFD.FileName.ToString
            If IO.File.Exists(dateiname) Then
                FirmenLogo.Image = Image.FromFile(dateiname)
            End If
        End If

    End Sub
    Private Sub Firmendaten_KeyDown( _
    ByVal sender As Object, _
    ByVal e As System.Windows.Forms.KeyEventArgs) _
    Handles MyBase.KeyDown

        ' Enter goes through the OK handler, including its company-name check.
        If e.KeyData = Keys.Enter Then
            btn_ok_Click(Me, EventArgs.Empty)
        End If

        If e.KeyData = Keys.Escape Then
            If Firma.Text.ToString = "" Then
                DevExpress.XtraEditors.XtraMessageBox.Show(Me, "Der Firmenname muß belegt werden!")
            Else
                ' With _mustset true, Escape does nothing once the company name is filled.
                If Not _mustset Then
                    btn_cancel_Click(Me, EventArgs.Empty)
                End If
            End If
        End If
    End Sub

End Class
