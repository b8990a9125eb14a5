''' <summary>
''' Lets the user move the month-end closing date forward or reset it back, depending on the mode
''' passed to the constructor. On load, the months from Hilfsfunktionen.SetMonat are listed newest
''' first as MM.yyyy and filtered against the stored AbgeschlossenBis setting. OK writes the new
''' AbgeschlossenBis through Einstellungen and closes with DialogResult.OK only after
''' DBDaten.Update_DSEinstellungen succeeds, while Cancel and Escape close with DialogResult.Cancel.
''' </summary>
Public Class MonatSperren
    Inherits DevExpress.XtraEditors.XtraForm

#Region " Windows Form Designer generated code "


    ''' <summary>
    ''' Mode chosen by the caller: 0 closes months and any other value resets the closing. Both Load
    ''' and OK read it.
    ''' </summary>
    Private art As Integer

    Public Sub New(ByVal SperreArt As Integer)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        art = SperreArt
    End Sub

#End Region

    Private Sub ReiseExport_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If art = 0 Then 'Monatsabschluss
            Me.Text = "Monatsabschluss durchführen"
            Me.Label3.Text = "Abschluss bis"
        Else 'Monatsabschluss Rückgängig
            Me.Text = "Monatsabschluss zurücksetzen"
            Me.Label3.Text = "zurücksetzen bis"
        End If


        Dim tmpDSMonate As DataTable
        Dim tmpDTDate As DataTable
        tmpDSMonate = New DataTable
        tmpDSMonate = Hilfsfunktionen.SetMonat()

        tmpDTDate = New DataTable
        tmpDTDate.Columns.Add("Monate", System.Type.GetType("System.DateTime"))

        Dim tmpRow As DataRow

        For Each tmpRow In tmpDSMonate.Select("", "Monate DESC")
            If art = 0 Then 'Monatsabschluss
                ' Each row is cut to month and year before CDate, so months are compared as whole
                ' months. With AbgeschlossenBis 02.2024, closing offers 03.2024 and later, and
                ' resetting offers 02.2024 and earlier. With no setting stored, every month is
                ' offered.
                If Einstellungen.getKonfigMandant("AbgeschlossenBis") <> "" Then
                    If CDate(Format(tmpRow("Monate"), "MM.yyyy")) > CDate(Einstellungen.getKonfigMandant("AbgeschlossenBis")) Then
                        Me.Monat.Properties.Items.Add(Format(tmpRow("Monate"), "MM.yyyy"))
                    End If
                Else
                    Me.Monat.Properties.Items.Add(Format(tmpRow("Monate"), "MM.yyyy"))
                End If
            Else
                If Einstellungen.getKonfigMandant("AbgeschlossenBis") <> "" Then
                    If CDate(Format(tmpRow("Monate"), "MM.yyyy")) <= CDate(Einstellungen.getKonfigMandant("AbgeschlossenBis")) Then
                        Me.Monat.Properties.Items.Add(Format(tmpRow("Monate"), "MM.yyyy"))
                    End If
                Else
                    Me.Monat.Properties.Items.Add(Format(tmpRow("Monate"), "MM.yyyy"))
                End If

            End If
        Next

        Try
            Dim naechsterMonat As String = Einstellungen.getKonfigMandant("LetztesGridDatum")
            ' If the last grid month is missing from the list or reading it fails, the error is
            ' ignored and nothing is preselected.
            Me.Monat.SelectedItem = naechsterMonat
            tmpDSMonate.Dispose()
        Catch
        End Try
        Me.txt_abgeschlossen.Text = Einstellungen.getKonfigMandant("AbgeschlossenBis")
    End Sub
    Private Sub btn_cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_cancel.Click
        Me.Opacity = 0
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub btn_ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ok.Click
        Try
            Dim fehler As Boolean
            Dim tmpMonat As String
            fehler = False
            ' Despite its name, fehler is True when a month was chosen. An empty combo closes with
            ' OK and saves nothing.
            If Monat.Text <> "" Then
                fehler = True
            End If

            If fehler Then
                If art = 0 Then ' Monatsabschluss
                    Einstellungen.setKonfigMandant("AbgeschlossenBis", Monat.SelectedItem.ToString())
                Else ' Monatsabschluss rückgängig
                    ' Resetting stores the month before the chosen one, so choosing 03.2024 leaves
                    ' 02.2024 as the last closed month.
                    tmpMonat = Format(CDate(Monat.SelectedItem.ToString()).AddMonths(-1), "MM.yyyy")
                    Einstellungen.setKonfigMandant("AbgeschlossenBis", tmpMonat)
                End If

                ' If saving does not succeed, the dialog stays open.
                If DBDaten.Update_DSEinstellungen(True) Then

                    Me.Opacity = 0
                    Me.DialogResult = Windows.Forms.DialogResult.OK
                    Me.Close()
                End If
            Else
                Me.Opacity = 0
                Me.DialogResult = Windows.Forms.DialogResult.OK
                Me.Close()
            End If

        Catch ex As Exception
            ' The exception's full text is shown, and the dialog stays open.
            DevExpress.XtraEditors.XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try
    End Sub

    Private Sub ReiseExport_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyData = Keys.Escape Then
            Me.Opacity = 0
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
            Me.Close()
        End If
    End Sub

End Class
