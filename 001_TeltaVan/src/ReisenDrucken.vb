' Presents a modal choice of which reports to produce and whether to print or preview them,
' remembering the choices per user between runs. On load, the checkboxes are restored from program
' configuration stored under "HKCU", gated by gl_programmVariante and _tätigkeit. Either print or
' preview writes all four choices back, sets _p_preview, and closes with DialogResult.OK. The
' caller must set _tätigkeit before the form loads, then read _p_preview and the checkboxes after
' ShowDialog.
Imports DevExpress.XtraEditors
Partial Public Class ReisenDrucken
    Inherits DevExpress.XtraEditors.XtraForm
    ''' <summary>
    ''' Read by the caller after an OK result: True means preview, False means print. Cancel leaves
    ''' it at its previous value.
    ''' </summary>
    Public _p_preview As Boolean = True
    ''' <summary>
    ''' Only takes effect if set before Load runs; otherwise Tätigkeitsbericht stays disabled.
    ''' </summary>
    Public _tätigkeit As Boolean = False

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Private Sub ReiseDrucken_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try

            ' Only the exact value "1" checks a box; any other or missing value keeps the
            ' designer's state.
            If getKonfigurationProgramm("DruckAbrechnung", "HKCU") = "1" Then
                Me.Abrechnung.Checked = True
            End If
            If getKonfigurationProgramm("DruckEinzeldarstellung", "HKCU") = "1" Then
                Me.Einzeldarstellung.Checked = True
            End If
            ' With variant 0, neither of these reports is restored, yet SetConfigProgramm still
            ' writes their current Checked state, overwriting what was stored.
            If gl_programmVariante = 0 Then
                Me.Lohnsteuerbericht.Enabled = False
                Me.Tätigkeitsbericht.Enabled = False
            Else
                If Not _tätigkeit Then
                    Me.Tätigkeitsbericht.Enabled = False
                Else
                    If getKonfigurationProgramm("DruckTätigkeitsbericht", "HKCU") = "1" Then
                        Me.Tätigkeitsbericht.Checked = True
                    End If
                End If
                If getKonfigurationProgramm("DruckLohnsteuerbericht", "HKCU") = "1" Then
                    Me.Lohnsteuerbericht.Checked = True
                End If
            End If
        Catch ex As Exception
            XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try
    End Sub

    Private Sub btn_cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_cancel.Click
        Me.Opacity = 0
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub btn_print_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_print.Click
        Try
            ' Must be set before closing so the caller sees it once ShowDialog returns.
            Me._p_preview = False
            ' Save errors are caught and shown inside SetConfigProgramm, so the dialog still
            ' closes with OK.
            SetConfigProgramm()
            Me.Opacity = 0
            Me.DialogResult = DialogResult.OK
            Me.Close()
        Catch ex As Exception
            XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try
    End Sub

    Private Sub btn_preview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_preview.Click
        Try
            Me._p_preview = True
            SetConfigProgramm()
            Me.Opacity = 0
            Me.DialogResult = DialogResult.OK
            Me.Close()
        Catch ex As Exception
            XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try
    End Sub

    Private Sub SetConfigProgramm()
        Try
            ' Each choice is stored as "1" or "0", matching the check in Load.
            Call setKonfigurationProgramm("DruckAbrechnung", IIf(Me.Abrechnung.Checked = True, "1", "0"), "HKCU")
            Call setKonfigurationProgramm("DruckEinzeldarstellung", IIf(Me.Einzeldarstellung.Checked = True, "1", "0"), "HKCU")
            Call setKonfigurationProgramm("DruckLohnsteuerbericht", IIf(Me.Lohnsteuerbericht.Checked = True, "1", "0"), "HKCU")
            Call setKonfigurationProgramm("DruckTätigkeitsbericht", IIf(Me.Tätigkeitsbericht.Checked = True, "1", "0"), "HKCU")
        Catch ex As Exception
            XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try
    End Sub

    Private Sub ReiseExport_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyData = Keys.Escape Then
            Me.Opacity = 0
            Me.DialogResult = DialogResult.Cancel
            Me.Close()
        End If
        ' KeyData holds the modifiers plus the key, so only that exact combination matches.
        If e.KeyData = ((Keys.Alt Or Keys.Control Or Keys.Shift) Or Keys.D) Then     'Alt+Control+Shift+D für Designer
            Me.btn_designer.Visible = True
        End If
    End Sub

    Private Sub btn_designer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_designer.Click
        ' The designer's result is ignored; the form is disposed once it closes.
        Dim designer As New ReportDesigner
        If designer.ShowDialog = DialogResult.OK Then
        End If
        designer.Dispose()

    End Sub
End Class
