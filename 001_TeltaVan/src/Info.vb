' Fills an about dialog from Setup on load and opens the configured link, with the tracking ID
' appended, when its label is clicked.
Imports DevExpress.Utils.About
Imports DevExpress.XtraEditors
Imports TeltaVan.SetupReader
Imports DevExpress.XtraGrid
Imports TeltaVan.DAO
Imports System.Drawing.Printing
Imports System.ComponentModel
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Partial Public Class Info
    Inherits DevExpress.XtraEditors.XtraForm

    Public Sub New()
        MyBase.New()

        'Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()

        'Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu

    End Sub

    Private Sub SimpleButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton1.Click
        Me.Close()
    End Sub

    Private Sub Info_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Text = "Über " & Setup.ProgName

        lblDescription.Text = "Copyright © 2022 Musterfirma GmbH." & vbCrLf & _
          "Dieses Produkt unterliegt dem Urheberrecht der Bundesrepublik Deutschland sowie internationalem Recht."

        Homepage.Text = Setup.LinkBestell
        ' Only a non-empty link gets the hand cursor, so an empty one leaves the label looking
        ' inert, matching the same check in the click handler.
        If Setup.LinkBestell <> "" Then Homepage.Cursor = Cursors.Hand

    End Sub

    Private Sub Homepage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Homepage.Click
        Try
            ' Failures from Process.Start are shown in a message box, captioned with the exception
            ' source, instead of escaping the click handler.
            If Setup.LinkBestell <> "" Then Process.Start(Setup.LinkBestell & Setup.HomepageTrackingID)
        Catch ex As Exception
            XtraMessageBox.Show(Me, ex.ToString(), ex.Source)
        End Try

    End Sub

End Class
