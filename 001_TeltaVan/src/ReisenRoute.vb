' Takes a start and a destination town and fills a route URL template, read from the client
' configuration or a built-in default, with the entered addresses. A click then opens that URL
' through the shell and closes the form.
Imports DevExpress.XtraEditors

Public Class ReisenRoute
    Private cZiel As String = ""
    Private cStart As String = ""

    Public Sub New(ByVal Startort As String, ByVal Zielort As String)

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
        cStart = Startort
        cZiel = Zielort

    End Sub
    Private Sub ReisenRoute_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Google Maps Adresse aus der Konfiguration laden
            If Einstellungen.getKonfigMandant("GoogleMaps") <> "" Then
                txt_route.Text = Einstellungen.getKonfigMandant("GoogleMaps")
            Else ' Default Google Maps String setzen
                txt_route.Text = "http://maps.google.de/maps?f=d&hl=de&geocode=&time=&date=&ttype=&saddr=_start&daddr=_ziel&sll=51.124213,10.546875&sspn=9.051759,20.214844&ie=UTF8&z=9&om=1"
            End If

            PCRoute.Width = 635
        Catch
            ' If reading the configuration throws before a template is set, the default is still
            ' used.
            If txt_route.Text = "" Then txt_route.Text = "http://maps.google.de/maps?f=d&hl=de&geocode=&time=&date=&ttype=&saddr=_start&daddr=_ziel&sll=51.124213,10.546875&sspn=9.051759,20.214844&ie=UTF8&z=9&om=1"
        End Try

        txStartOrt.Text = cStart
        txZielOrt.Text = cZiel

        txStartStr.Focus()
    End Sub
    Private Sub btn_google_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_google.Click
        Try
            Dim Start, Ziel, Str As String
            ' Town and street are joined with "+". For example, "Köln" and "Ring 5" become
            ' "K%C3%B6ln+Ring 5".
            Start = RepGoogle(Me.txStartOrt.Text + "+" + Me.txStartStr.Text)
            Ziel = RepGoogle(Me.txZielOrt.EditValue & "+" & Me.txZielStr.Text)
            Str = Me.txt_route.Text.ToString
            Str = Replace(Str, "_start", Start.ToString)
            Str = Replace(Str, "_ziel", Ziel.ToString)
            ' The form closes only if opening the URL succeeds; otherwise the exception is shown
            ' through DBDaten.Alert.
            System.Diagnostics.Process.Start(Str)
            Me.Close()
        Catch ex As Exception
            DBDaten.Alert(ex.ToString, "Formular: " + Me.Name.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' Only umlauts and ß are replaced by their UTF-8 percent-encoding; spaces and other characters
    ''' pass through unchanged.
    ''' </summary>
    Private Function RepGoogle(ByVal _str As String) As String
        Try
            Dim ret As String = _str
            ret = Replace(ret, "ä", "%C3%A4")
            ret = Replace(ret, "Ä", "%C3%84")
            ret = Replace(ret, "ö", "%C3%B6")
            ret = Replace(ret, "Ö", "%C3%96")
            ret = Replace(ret, "ü", "%C3%BC")
            ret = Replace(ret, "Ü", "%C3%9C")
            ret = Replace(ret, "ß", "%C3%9F")

            Return ret
        Catch ex As Exception
            Return _str
        End Try
    End Function
End Class
