' A dialog for picking access rights. On load it reads the 'RK' rows of Zugriff, filtered by the
' program variant, into a grid. Each row's CheckPT tick is preset from str_rechte, which the
' caller sets beforehand. OK appends the MC codes of ticked rows to Str_Match as a comma-separated
' list and closes with DialogResult.OK. Cancel and Escape close with DialogResult.Cancel.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository

Public Class Rechte
    Inherits DevExpress.XtraEditors.XtraForm

    Public Str_Match As String
    Public str_rechte As String

    Dim dsRechte As DataSet

    Private Sub MatchCode1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try
            Dim StrZusatz As String = ""

            ' A variant not listed here adds no filter, so every RK row is loaded. The
            ' ProfiOCR/XRYProfi clause is parenthesised so its OR stays inside the Kuerzel
            ' condition.
            Select Case gl_programmVariante
                Case ProgrammVariante.Standard
                    StrZusatz &= " and InStandard = true "
                Case ProgrammVariante.Professional
                    StrZusatz &= " and InPro = true "
                Case ProgrammVariante.ProfiOCR, ProgrammVariante.XRYProfi
                    StrZusatz &= " and (InPro = true "
                    StrZusatz &= " or InKontierung = true) "
            End Select

            dsRechte = New DataSet
            dsRechte = DBDaten.CreateDS(ConnReisen, "Select * from Zugriff where Kuerzel = 'RK' " & StrZusatz & " order by Bereich, Bez")

            ' The grid and navigator share one DefaultView, so moving in either keeps both on the
            ' same row.
            GridControl1.DataSource = dsRechte.Tables(0).DefaultView
            DataNavigator1.DataSource = dsRechte.Tables(0).DefaultView
            DataNavigator1.TextStringFormat = "{0} von {1}"

            For Each row As DataRow In dsRechte.Tables(0).Rows
                ' "Vollzugriff" ticks every row whatever codes exist.
                If str_rechte = "Vollzugriff" Then
                    row.Item("CheckPT") = True
                Else
                    ' A row is ticked when its MC code is one of the comma-separated entries in
                    ' str_rechte; a Nothing str_rechte ticks none.
                    If Not IsNothing(str_rechte) AndAlso Array.IndexOf(Array.ConvertAll(str_rechte.Split(","c), Function(s As String) s.Trim()), row.Item("MC").ToString) >= 0 Then
                        row.Item("CheckPT") = True
                    Else
                        row.Item("CheckPT") = False
                    End If
                End If
            Next


            GridControl1.RefreshDataSource()
        Catch ex As Exception
            DBDaten.Alert(ex.ToString, "Formular: " & Me.Name.ToString)
        End Try

    End Sub

    Private Sub Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel.Click
        Opacity = 0
        DialogResult = DialogResult.Cancel
        Close()
    End Sub

#Region "Key Down"

    Private Sub Layout_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyData = Keys.Escape Then
            Opacity = 0
            DialogResult = DialogResult.Cancel
            Close()
        End If
    End Sub

#End Region

    Private Sub SaveChanges()

        Try
            Dim i As Integer
            ' Rows are read through visible row handles, so rows hidden by a grid filter are
            ' skipped and codes follow the grid's current sort.
            For i = 0 To GridView1.RowCount - 1
                If GridView1.GetRowCellValue(GridView1.GetVisibleRowHandle(i), GridView1.Columns("CheckPT")) = True Then Str_Match &= (GridView1.GetRowCellValue(GridView1.GetVisibleRowHandle(i), GridView1.Columns("MC"))).ToString & ", "
            Next
            Try
                ' This strips the trailing ", ", e.g. "A, B, " becomes "A, B". If nothing is
                ' ticked, Len is 0 and Left gets -2, which throws, so the Catch sets Str_Match to
                ' "".
                Str_Match = Microsoft.VisualBasic.Left(Str_Match, Len(Str_Match) - 2)
            Catch
                Str_Match = ""
            End Try
            Opacity = 0
            DialogResult = DialogResult.OK
            Close()

        Catch ex As Exception
            DBDaten.Alert(ex.ToString, "Formular: " & Me.Name.ToString)
        End Try


    End Sub


    Private Sub btn_ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ok.Click
        Me.SaveChanges()
    End Sub

End Class
