' Loads and displays user records and their access rights on a DevExpress form. The Load handler
' sets which editing buttons show for the program variant, fills the traveller list and calls
' LoadForm, which runs InitData and then SetOwner. InitData binds the grid, navigator and detail
' editors to one GridDataView over the first table of DBDaten.DSBenutzer. It then builds the
' rights grid, ticking each right that the bound access text grants. On close the shared
' DSBenutzer is replaced, and keyboard shortcuts route to the form's new, cancel, save, close and
' reload actions.
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors

Partial Public Class Benutzer
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Holds an x_guid value: InitData focuses the grid row whose x_guid equals it, and focuses row
    ''' 0 when it is empty.
    ''' </summary>
    Dim FocRh As String = ""
    Dim _delete As Boolean = False
    Dim _alle As Boolean = False
    Dim _checkaction As Boolean = False
    ''' <summary>
    ''' ProgrammLookUp_EditValueChanged reruns InitData only while this is False.
    ''' </summary>
    Dim _act As Boolean = True

    Public Sub New()
        MyBase.New()

        'Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()

        'Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.

    End Sub

    Private Sub Benutzer_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        Try
            ' Later readers of DBDaten.DSBenutzer get the new instance from CreateDSBenutzer
            ' rather than the one this form was bound to; any exception is ignored.
            DBDaten.DSBenutzer = DBDaten.CreateDSBenutzer()
        Catch
        End Try
    End Sub

    Private Sub FormAdressen_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown

        Try
            Dim shift As Boolean = e.Control

            ' KeyData is compared as a whole, so extra modifiers such as Ctrl+Shift+N match no
            ' case.
            Select Case e.KeyData
                Case Keys.Control Or Keys.N
                    NewRow()
                Case Keys.Control Or Keys.D
                    CancelRow()
                Case Keys.Control Or Keys.S
                    SaveBenutzer()
                Case Keys.Control Or Keys.W
                    Schließen()
                Case Keys.Control Or Keys.A
                    btn_close_Click(Me, EventArgs.Empty)
                Case Keys.Control Or Keys.Alt Or Keys.R
                    LoadForm()

            End Select

        Catch ex As Exception
            DBDaten.Alert(ex.ToString, "Formular: " & Name.ToString)
        End Try


    End Sub

    Private Sub Adressen_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Variant 0 hides adding and deleting and disables the permission checkbox. All other
        ' variants show them and also switch CheckRKAntrag by MODUL_ANTRAG; variant 0 leaves
        ' CheckRKAntrag's visibility as it was.
        Select Case Variablen.gl_programmVariante
            Case 0
                BarButton_Neu.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
                BarButton_Löschen.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
                CheckBerechtigungssystem.Enabled = False
                With DataNavigator1.Buttons
                    .Append.Visible = False
                    .Remove.Visible = False
                End With
            Case Else  'für Pro oder Server
                BarButton_Neu.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
                BarButton_Löschen.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
                CheckBerechtigungssystem.Enabled = True
                With DataNavigator1.Buttons
                    .Append.Visible = True
                    .Remove.Visible = True
                End With

                If Variablen.MODUL_ANTRAG = True Then
                    CheckRKAntrag.Visible = True
                Else
                    CheckRKAntrag.Visible = False
                End If

        End Select

        ' The list is cleared first, so repeated loads do not add the names again.
        _x_reisender.Properties.Items.Clear()
        For Each row As DataRow In DBDaten.DSMitarbeiter.Tables(0).Rows
            _x_reisender.Properties.Items.Add(row("Name"))
        Next

        Call LoadForm()

    End Sub

    ''' <summary>
    ''' Also run by Ctrl+Alt+R, which reloads the whole form.
    ''' </summary>
    Sub LoadForm()
        Try
            InitData()
            SetOwner()


        Catch ex As Exception
            DBDaten.Alert(ex.ToString, "Formular: " & Name.ToString)
        End Try
    End Sub


    Private Sub ProgrammLookUp_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

        If Not _act Then
            InitData()
        End If

    End Sub
    Public Sub InitData(Optional ByVal bind As Boolean = False)
        Try

            ' A checkbox is ticked only when the tenant setting is exactly "1"; any other value
            ' unticks it.
            If Einstellungen.getKonfigMandant("Benutzersystem") = "1" Then
                CheckBerechtigungssystem.Checked = True
            Else
                CheckBerechtigungssystem.Checked = False
            End If

            If Einstellungen.getKonfigMandant("RKAntragsverfahren") = "1" Then
                CheckRKAntrag.Checked = True
            Else
                CheckRKAntrag.Checked = False
            End If

            DataNavigator1.TextStringFormat = "Benutzer {0} von {1}"
            Dim view As GridDataView

            ' A new view is built on every call. Setting DataSource to Nothing first makes the
            ' grid rebind even when the same table is bound again.
            view = New GridDataView(CType(DBDaten.DSBenutzer.Tables(0), DataTable))

            view.InternalRowFilter = ""
            Me.GridControl1.DataSource = Nothing
            Me.GridControl1.DataSource = view
            Me.DataNavigator1.DataSource = view

            ' With no users, the detail tabs and the close button are hidden.
            If view.Count = 0 Then
                TabGroup.Hide()
                Me.BarButton_Schließen.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
            End If

            GridView1.FocusedRowHandle = 0
            Me.GridView1.SelectRow(0)

            ' Visible rows are searched in order for the matching x_guid. If none matches, focus
            ' stays on row 0 but that row is no longer selected.
            If FocRh <> "" Then
                Me.GridView1.UnselectRow(0)
                For i As Integer = 0 To Me.GridView1.RowCount - 1
                    If Me.GridView1.GetRowCellValue(Me.GridView1.GetVisibleRowHandle(i), Me.GridView1.Columns("x_guid")).ToString = FocRh Then
                        GridView1.FocusedRowHandle = GridView1.GetVisibleRowHandle(i)
                        Me.GridView1.SelectRow(Me.GridView1.GetVisibleRowHandle(i))
                        Exit For
                    End If
                Next
            Else
                GridView1.FocusedRowHandle = 0
                Me.GridView1.SelectRow(0)
            End If

            For Each tab As DevExpress.XtraTab.XtraTabPage In TabGroup.TabPages
                For Each ctrl As Control In tab.Controls
                    ' Only controls whose type name is among the TypHashTable values are bound.
                    ' The bound column is the control name minus its first character, so "_Name"
                    ' binds to "Name". The three rights editors get "_RK" appended, so "_Zugriff"
                    ' binds to "Zugriff_RK". A control whose binding fails is skipped.
                    If Daten.TypHashTable.ContainsValue(ctrl.GetType.ToString) Then
                        Try
                            ctrl.DataBindings.Clear()

                            If ctrl.Name = "_IstAdmin" Or ctrl.Name = "_IstVollzugriff" Or ctrl.Name = "_Zugriff" Then
                                ctrl.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", view, Microsoft.VisualBasic.Right(ctrl.Name.ToString, Len(ctrl.Name.ToString) - 1) & "_RK", True))
                            Else
                                ctrl.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", view, Microsoft.VisualBasic.Right(ctrl.Name.ToString, Len(ctrl.Name.ToString) - 1), True))
                            End If

                        Catch ex As Exception
                        End Try
                    End If
                Next
            Next

            ' Each part starts with " and" because it is appended after the Kuerzel condition.
            ' Variants 2 and 3 accept rights flagged for Pro or for Kontierung; unlisted variants
            ' add no filter.
            Dim filter As String = ""

            Select Case Variablen.gl_programmVariante
                Case 0
                    filter = filter & " and InStandard = true "
                Case 1
                    filter = filter & " and InPro = true "
                Case 2, 3
                    filter = filter & " and (InPro = true "
                    filter = filter & " or InKontierung = true) "
            End Select

            'Zugriffsrechte
            dsRechte = New DataSet
            dsRechte = DBDaten.CreateDS(Daten.ConnReisen, "Select * from Zugriff where Kuerzel = 'RK' " & filter & " order by Bereich, Bez")
            Me.GridControl2.DataSource = dsRechte.Tables(0).DefaultView
            Dim Zugriff As String
            ' Read after the bindings are set, so this is the access text of the row focused
            ' above.
            Zugriff = _Zugriff_RK.Text.ToString
            For Each row As DataRow In dsRechte.Tables(0).Rows
                ' "Vollzugriff" ticks every right. Otherwise a right is ticked when its MC code
                ' is one of the comma-separated codes in the access text.
                If Zugriff = "Vollzugriff" Then
                    row("CheckPT") = True
                Else
                    ' Example: the text "A1, B2" becomes "A1,B2" and splits into A1 and B2, so a
                    ' right with MC "B2" is ticked and one with "C3" is not.
                    If Array.IndexOf(Split(Replace(Zugriff, " ", ""), ","), row("MC").ToString) >= 0 Then
                        row("CheckPT") = True
                    Else
                        row("CheckPT") = False
                    End If
                End If
            Next row
            ' The rows were changed in place, so the grid is refreshed to show the new ticks.
            GridControl2.RefreshDataSource()

            FocRhChange()
            Dim dsHelper As New DataSetHelper
            ' The jump list gets each user name only once, even when several rows share it.
            Dim distinctTable As DataTable = dsHelper.SelectDistinct("DistinctBenutzer", DBDaten.DSBenutzer.Tables(0), "Name")
            BenutzerJump.Properties.Items.Clear()
            For Each drow As DataRow In distinctTable.Rows
                BenutzerJump.Properties.Items.Add(drow("Name"))
            Next


            SetRechtVon()

        Catch ex As Exception
            DBDaten.Alert(ex.ToString, "Formular: " & Name.ToString)
        End Try

    End Sub

End Class
