' Shows one news item as HTML in a web browser control and lets the user hide that item for the
' future. The constructor stores the item ID and the markup, and Load wraps the markup into a
' styled page. Once the page has loaded, every link gets a click handler that passes its target to
' the system only if IsWebLink accepts it. Closing with the checkbox ticked saves the ID under
' "HideNewsIndex".
Imports DevExpress.XtraEditors
Public Class News
	Inherits DevExpress.XtraEditors.XtraForm
	Private iNewsID As Integer = 0
	Private cText As String

	''' <summary>
	''' The ID and text must be stored here, because News_Load reads cText when it builds the page.
	''' </summary>
	Public Sub New(ByVal id As Integer, ByVal txt As String)
		MyBase.New()

		'Dieser Aufruf ist für den Designer erforderlich.
		InitializeComponent()

		'Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
		iNewsID = id
		cText = txt
	End Sub

	Private Sub SimpleButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton1.Click
		If chkMldAusblenden.Checked Then
			Try
				' Any failure while saving is ignored, so the form still closes.
				Call setKonfigMandant("HideNewsIndex", iNewsID)
			Catch ex As Exception

			End Try
		End If
		Me.Close()
	End Sub

    Private Sub News_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = Setup.ProgName & " News"
        Call setHTMLText(cText)
        lbosoft.Text = "www.vendor.example"
        lbosoft.Cursor = Cursors.Hand
        PictureBox1.Cursor = Cursors.Hand
        ' The homepage label keeps its designer text unless a homepage is configured.
        If Setup.Homepage <> "" Then
            Me.Homepage.Text = Setup.Homepage
            Me.Homepage.Cursor = Cursors.Hand
        End If
    End Sub

	Private Sub Homepage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Homepage.Click
		' The order link is the configured link with the tracking ID appended, and it is opened
		' only when that link is not empty.
		Try
			'Link to Online-Shop
			If Setup.LinkBestell <> "" Then System.Diagnostics.Process.Start(Setup.LinkBestell & Setup.HomepageTrackingID)
		Catch ex As Exception
			DevExpress.XtraEditors.XtraMessageBox.Show(Me, ex.ToString, ex.Source)
		End Try
	End Sub
	Private Sub rtbDescription_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkClickedEventArgs)

		If e.LinkText <> "" AndAlso IsWebLink(e.LinkText) Then
			System.Diagnostics.Process.Start(e.LinkText)
		End If

	End Sub

	Private Sub lbosoft_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbosoft.Click
		Try
			System.Diagnostics.Process.Start("https://www.vendor.example")
		Catch ex As Exception
			DevExpress.XtraEditors.XtraMessageBox.Show(Me, ex.ToString, ex.Source)
		End Try
	End Sub


	Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
		Try
			System.Diagnostics.Process.Start("https://www.vendor.example")
		Catch ex As Exception
			DevExpress.XtraEditors.XtraMessageBox.Show(Me, ex.ToString, ex.Source)
		End Try
	End Sub

	''' <summary>
	''' The given markup is inserted into the body as it is, and the page text colour follows the
	''' system window text colour.
	''' </summary>
	Public Function setHTMLText(ByVal cHTML)

		Dim html = ""
		html &= "<!DOCTYPE html><html><head>"
		html &= "<meta http-equiv='Content-Type' content='text/html; charset=utf-8'/>"
		html &= "<style>"
		html &= "body {overflow: auto; font-family: Tahoma; font-size: 9.75pt; color: " & ColorTranslator.ToHtml(SystemColors.WindowText) & "}"
		html &= "</style></head><body>"

		html &= cHTML
		html &= "</body></html>"

		wbNews.DocumentText = html
	End Function

	Private Sub LinkClicked(ByVal sender As Object, ByVal e As System.EventArgs)
		Dim link As HtmlElement
		' Assumes the clicked link is the document's active element.
		link = wbNews.Document.ActiveElement
		Dim href As String = link.GetAttribute("href")
		If href.Trim <> "" AndAlso IsWebLink(href) Then
			System.Diagnostics.Process.Start(href)
		End If
	End Sub

	Private Shared Function IsWebLink(ByVal link As String) As Boolean
		Dim target As System.Uri = Nothing
		If link Is Nothing OrElse Not System.Uri.TryCreate(link.Trim, System.UriKind.Absolute, target) Then Return False
		Return target.Scheme = System.Uri.UriSchemeHttp OrElse target.Scheme = System.Uri.UriSchemeHttps OrElse target.Scheme = System.Uri.UriSchemeMailto
	End Function

	Private Sub wbNews_DocumentCompleted(ByVal sender As System.Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles wbNews.DocumentCompleted
		Dim link As HtmlElement
		' Handlers are attached again after each load, because setting DocumentText replaces all
		' links.
		For Each link In wbNews.Document.Links
			link.AttachEventHandler("onclick", AddressOf LinkClicked)
		Next
	End Sub

End Class
