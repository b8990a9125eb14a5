' Shows the startup splash and prepares data access before the main program runs. It loads an
' optional logo, then reads the encrypted mode from the registry. In LAN mode it checks that the
' stored directory exists and lets the user switch to local mode or quit. It then opens the
' database connection, builds the data sets and checks option files, and reports the overall
' outcome in the public action flag.
Imports System.Windows.Forms
Public Class Splash

    Public action As Boolean = False

    Private Sub Splash_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Dim path As String = Setup.SplashLogo
            If System.IO.File.Exists(path) Then
                ' A missing logo file is skipped silently, and a failure while loading it is only
                ' reported, so startup continues either way.
                Me.BackgroundImage = System.Drawing.Image.FromFile(path)
            End If
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try
        Dim rg As CReg = New CReg
        Dim CustomerNr As Integer = 0
        Dim s As String = ""
        Dim myCrypto As crypto = New crypto()
        Try
            Dim data As Object
            rg.ReadValue(rg.HKeyCurrentUser, "Software\Jalsavel\Reisekosten_NET20_10", "AppVers", data)
            ' IIf evaluates both arguments, so Decrypt runs twice, and an empty decrypted string
            ' falls back to mode 0.
            CustomerNr = IIf(Not myCrypto.Decrypt(data.ToString()) = "", myCrypto.Decrypt(data.ToString()), 0)

            If CustomerNr = 1 Then
                Dim Data1 As Object
                rg.ReadValue(rg.HKeyCurrentUser, "Software\Jalsavel\Reisekosten_NET20_10", "LanPath", Data1)
                Dim lanPfad As String = myCrypto.Decrypt(Data1.ToString())
                If Not System.IO.Directory.Exists(lanPfad) Then
                    Select Case DevExpress.XtraEditors.XtraMessageBox.Show(Me, "Die Datenverbindung kann nicht initialisiert werden. Ihr Verbindungspfad:" & vbCrLf & vbCrLf & lanPfad & vbCrLf & vbCrLf & "steht nicht zur Verfügung." & vbCrLf & "Möchten Sie den Standardpfad öffnen, klicken Sie bitte 'OK'. Das Programm wird mit 'Abbrechen' geschlossen.", Setup.ProgName & " Datenverbindung", MessageBoxButtons.OKCancel)
                        ' Storing an encrypted "0" switches later registry reads to local mode.
                        Case Windows.Forms.DialogResult.OK : rg.WriteValue(rg.HKeyCurrentUser, "Software\Jalsavel\Reisekosten_NET20_10", "AppVers", myCrypto.Encrypt("0"))
                        ' Any other answer terminates the whole process immediately through End.
                        Case Else
                            End
                    End Select
                End If
            End If

            Try
                DataAccess.CreateConnection(0) ' Verbindung zur lokalen Datenbank herstellen
            Catch
                DataAccess.CreateConnection(1) ' falls nicht erfolgreich, dann Verbindung zur Netzwerkdatenbank herstellen
            End Try
            DBDaten.CreateDataSets()
            DBDaten.CreatePauschalen()
            CheckOptFiles()
            CheckOptionen()
            ' action is True only when every step above finished without an exception; the Catch
            ' resets it to False.
            action = True
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(Me, ex.ToString, ex.Source)
            action = False
            Exit Sub
        End Try
    End Sub
End Class
