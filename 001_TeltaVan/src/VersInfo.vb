''' <summary>
''' Form that on load shows VersInfoRK6.htm from AutoUpdate.RemotePath in web1, and btnExit closes
''' it. If RemotePath is empty, it is first set to Setup.UpdatePath, with "/" appended unless the
''' path already ends in / or \. If the combined string is not a valid absolute URI, the Uri
''' constructor throws.
''' </summary>
Public Class VersInfo

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    Private Sub VersInfo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim pa As String

        pa = IIf(Setup.UpdatePath.EndsWith("/") Or Setup.UpdatePath.EndsWith("\"), Setup.UpdatePath, Setup.UpdatePath & "/")
        If AutoUpdate.RemotePath = "" Then
            AutoUpdate.RemotePath = pa
        Else
            pa = AutoUpdate.RemotePath
        End If
        Dim pr As String
        pr = "TeltaVan".ToLower
        Dim uri As String = AutoUpdate.RemotePath & "VersInfoRK6.htm"
        Dim u As System.Uri = New System.Uri(uri)
        web1.Url = u

    End Sub

End Class
