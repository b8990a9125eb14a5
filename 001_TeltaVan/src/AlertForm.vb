' Shows a message dialog whose text sits in the Source and Mess controls, and closes with
' DialogResult.OK from either button. The support button first builds a mailto link from the Setup
' support values plus the shown message, then hands it to the default mail handler. On closing,
' focus goes back to the owner form when there is one.
Option Explicit On

Imports System.Diagnostics
Public Class AlertForm

    Sub New()
        ' Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()
    End Sub

    Private Sub ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ok.Click
        ' Opacity 0 hides the form at once, before it closes and the owner gets focus.
        Me.Opacity = 0
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub AlertForm_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        If (Me.Owner IsNot Nothing) Then Me.Owner.Focus()
    End Sub


    Private Sub PictureBox2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_support.Click
        ' Any exception while building or launching the mail link is swallowed, so the dialog
        ' still closes with OK below.
        Try
            'Support_EMail
            Dim strSupport As String = Setup.SupportBody.ToString
            strSupport &= "Folgende Meldung wurde angezeigt:" & vbNewLine & vbNewLine
            strSupport &= Me.Source.Text.ToString & vbNewLine & vbNewLine
            strSupport &= "Meldung: " & CStr(Me.Mess.Text.ToString) & vbNewLine & vbNewLine
            ' A mailto body takes %0A as its line break, so each CRLF becomes LF and the body is percent-encoded.
            strSupport = Uri.EscapeDataString(Replace(strSupport, vbNewLine, vbLf))

            System.Diagnostics.Process.Start("mailto:" & Setup.Support & "?subject=" & Uri.EscapeDataString(Setup.SupportSubject.ToString) & "&body=" & strSupport)
        Catch
        End Try

        Me.Opacity = 0
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub AlertForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Clears any text selection so the message does not open highlighted.
        Me.Mess.DeselectAll()
    End Sub


End Class
