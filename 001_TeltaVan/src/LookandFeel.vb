''' <summary>
''' Dialog that lets the user choose the application-wide DevExpress look and feel, previewing each
''' choice live and saving it on OK. On load, the list is filled with every skin name from the
''' default SkinManager plus two extra style entries, and Setup.Skin is preselected. Each selection
''' change is applied at once to UserLookAndFeel.Default. OK writes the chosen name to the current
''' user's registry, stores the StartFormSkins checkbox in the client settings and persists them.
''' Cancel and Escape close with Cancel without reverting the previewed style.
''' </summary>
Public Class LookandFeel

    Public Sub New()
        MyBase.New()

        'Diese Anweisung ist für den Windows Form-Designer erforderlich.
        InitializeComponent()

        'Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu

    End Sub

    Private Sub LookandFeel_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim pr As New DevExpress.XtraGrid.Design.XViewsPrinting(GridControl1, True)
        GridView1.ExpandAllGroups()

        Call InitSkinNames(ListBoxControl1, GridControl1.LookAndFeel)

        ' The checkbox is ticked only when the stored value is exactly "True"; an empty or any
        ' other value leaves it in its designer state.
        If Einstellungen.getKonfigMandant("StartFormSkins") <> "" Then
            If Einstellungen.getKonfigMandant("StartFormSkins") = "True" Then
                CheckStartFormSkins.Checked = True
            End If
        End If

    End Sub

    Private Sub InitSkinNames(ByVal comboBox As DevExpress.XtraEditors.ListBoxControl, ByVal lookAndFeel As DevExpress.LookAndFeel.UserLookAndFeel)
        Dim skin As DevExpress.Skins.SkinContainer
        For Each skin In DevExpress.Skins.SkinManager.Default.Skins
            ListBoxControl1.Items.Add(skin.SkinName)
        Next
        ' These two entries are styles rather than skins; the selection handler recognises them by
        ' these exact strings.
        ListBoxControl1.Items.Add("Office2003")
        ListBoxControl1.Items.Add("Windows XP Style")
        ' When this value matches a list item, the selection changes and the SelectedIndexChanged
        ' handler applies that style immediately.
        ListBoxControl1.SelectedValue = Setup.Skin.ToString
    End Sub

    Private Sub ListBoxControl1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBoxControl1.SelectedIndexChanged
        ' Any exception here is swallowed, so the look and feel simply stays as last applied.
        Try
            Dim edit As DevExpress.XtraEditors.ListBoxControl = IIf(TypeOf sender Is DevExpress.XtraEditors.ListBoxControl, DirectCast(sender, DevExpress.XtraEditors.ListBoxControl), Nothing)

            Dim selected As String = edit.SelectedValue.ToString

            ' For example, "UltraFlat" sets that style, while a skin name such as one added from
            ' SkinManager falls to Case Else, which switches Style to Skin and sets SkinName.
            ' "Windows XP Style" only turns the XP theme on and leaves Style unchanged.
            Select Case selected
                Case "Flat"
                    DevExpress.LookAndFeel.UserLookAndFeel.Default.UseWindowsXPTheme = False
                    DevExpress.LookAndFeel.UserLookAndFeel.Default.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Flat
                Case "UltraFlat"
                    DevExpress.LookAndFeel.UserLookAndFeel.Default.UseWindowsXPTheme = False
                    DevExpress.LookAndFeel.UserLookAndFeel.Default.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
                Case "Style3D"
                    DevExpress.LookAndFeel.UserLookAndFeel.Default.UseWindowsXPTheme = False
                    DevExpress.LookAndFeel.UserLookAndFeel.Default.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Style3D
                Case "Office2003"
                    DevExpress.LookAndFeel.UserLookAndFeel.Default.UseWindowsXPTheme = False
                    DevExpress.LookAndFeel.UserLookAndFeel.Default.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Office2003
                Case "Windows XP Style"
                    DevExpress.LookAndFeel.UserLookAndFeel.Default.UseWindowsXPTheme = True
                Case Else
                    DevExpress.LookAndFeel.UserLookAndFeel.Default.UseWindowsXPTheme = False
                    DevExpress.LookAndFeel.UserLookAndFeel.Default.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Skin
                    DevExpress.LookAndFeel.UserLookAndFeel.Default.SkinName = edit.SelectedValue.ToString
            End Select

        Catch
        End Try

    End Sub

    Private Sub btn_ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ok.Click

        Try
            Dim selected As String = ListBoxControl1.SelectedValue.ToString
            Dim regedit = New CReg()
            ' Saved under HKEY_CURRENT_USER as the value "Skin", so the choice is per Windows
            ' user.
            regedit.WriteValue(regedit.HKeyCurrentUser, "Software\Jalsavel\Reisekosten_NET20_10", "Skin", selected)
            Einstellungen.setKonfigMandant("StartFormSkins", IIf(CheckStartFormSkins.Checked, "True", "False"))
            ' The StartFormSkins change above is only written out by this call.
            DBDaten.Update_DSEinstellungen(True)

            ' Zero opacity hides the form at once before it closes.
            Me.Opacity = 0.0
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        Catch ex As Exception
            DBDaten.Alert(ex.ToString, "Formular: " & Me.Name.ToString)
        End Try

    End Sub

    Private Sub btn_cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_cancel.Click
        Me.Opacity = 0.0
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub btn_setStandard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_setStandard.Click
        ' Reselects Setup.Skin, which also previews it through the selection handler.
        ListBoxControl1.SelectedValue = Setup.Skin.ToString
    End Sub

    Private Sub LookandFeel_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        ' Escape behaves like Cancel and leaves settings and registry untouched.
        If e.KeyData = Keys.Escape Then 'then close me
            Me.Opacity = 0.0
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
            Me.Close()
        End If

    End Sub

End Class
