Imports System.IO
Imports Microsoft.Win32.Registry
Imports Microsoft.VisualBasic
Imports EncrDeskRep
Imports System.Security.Cryptography
Imports System.Text
Public Class Form1
    Private cMsg As String
    Private cPrg As String = "WS-Setup Reisekosten"
    ''' <summary>
    ''' Looked up in Application.StartupPath by Form1_Shown, DoDownload and InstWS; Shown ends the
    ''' process whenever the file is absent at its final check.
    ''' </summary>
    Private SetupExe As String = "ReisekostenSetup6.msi"
    ''' <summary>
    ''' Starts True so Shown installs immediately; DoDownload clears it, after which installation
    ''' waits for a click on btnInst instead.
    ''' </summary>
    Private bInst As Boolean = True
    Private cDBVersion As String
    ''' <summary>
    ''' HKCU subkey that SchreibePfad fills with the encrypted LanPath and AppVers values.
    ''' </summary>
    Public Const REGISTRY_EINTRAG As String = "Software\JalsaVel\Reisekosten_NET20_10"
    ''' <summary>
    ''' Encrypt takes the UTF-8 bytes of the first eight characters as the DES key; for ASCII text
    ''' that is the eight bytes DES requires.
    ''' </summary>
    Private SEncryptionKey As String = "YOUR_ENCRYPTION_KEY"
    Private IV() As Byte = {&H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0}
    Private mkey() As Byte = {}
    Private cComm As String
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Command() yields the program's command-line arguments; Shown compares them against
        ' "/Download" to run a download without installing.
        If Not IsNothing(Command) Then
            cComm = Command()
        Else
            cComm = ""
        End If
    End Sub
    Private Sub Form1_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        lbAktion.Text = "Umgebung prüfen..."
        pb.Value = 10
        If Not File.Exists(Application.StartupPath & "\" & SetupExe) Then
            cMsg = "Setup nicht vorhanden!" + vbCrLf
            cMsg += "Möchten Sie das aktuelle Setup jetzt herunterladen?"
            pb.Value = 20
            '  <--- Hier Abfrage, ob Download
            If MessageBox.Show(cMsg, cPrg, MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.No Then
                cMsg = "Für die Einrichtung des Workstation-Setups wird eine " & SetupExe & " benötigt." + vbCrLf
                cMsg = cMsg + "Stellen Sie die Datei in '" & Application.StartupPath & "' bereit." + vbCrLf + vbCrLf
                cMsg += "Das Programm wird beendet."
                MessageBox.Show(cMsg, cPrg, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Me.Close()
            Else
                DoDownload()
                pb.Visible = False
                lbAktion.Text = "WS-Setup Reisekosten jetzt ausführen?"
                btnInst.Visible = True
                Application.DoEvents()
            End If
        Else
            pb.Value = 20
            ' Started with /Download, a present setup is deleted and fetched again, and the
            ' process ends without installing.
            If cComm = "/Download" Then
                btnEnd.Visible = False
                DoDownload()
                End
            End If
        End If
        If Not File.Exists(Application.StartupPath & "\" & SetupExe) Then End
        ' True only when no download ran here, so an already present setup installs straight away
        ' and the process then ends.
        If bInst Then
            InstWS()
            End
        End If
    End Sub
    Private Sub DoDownload()
        lbAktion.Text = "Download..."
        Application.DoEvents()
        pb.Value = 30
        ' Deleting first means the later existence check in Shown passes only if UpdateFiles
        ' supplies the file again.
        If File.Exists(Application.StartupPath + "\" + SetupExe) Then
            File.Delete(Application.StartupPath + "\" + SetupExe)
        End If
        Me.TopMost = False      'Sonst bleibt der Installer nicht nach vorne!
        AutoUpdate.UpdateFiles(False)
        pb.Value = 70
        WriteXML()
        bInst = False
    End Sub
    Private Sub btnEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnd.Click
        Me.Close()
    End Sub

    Private Sub btnInst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInst.Click
        InstWS()
    End Sub
    ''' <summary>
    ''' Blocks the UI thread until the installer process exits, then stores the path in the
    ''' registry; DoEvents beforehand lets the label and progress bar repaint.
    ''' </summary>
    Private Sub InstWS()
        pb.Visible = True
        lbAktion.Text = "WS-Setup Reisekosten wird installiert..."
        Application.DoEvents()
        pb.Value = 80
        Dim t1 As New Process
        Dim pStart As New ProcessStartInfo(Application.StartupPath & "\" & SetupExe)
        t1.StartInfo = pStart
        t1.Start()
        t1.WaitForExit()
        pb.Value = 90
        SchreibePfad()
    End Sub
    ''' <summary>
    ''' Stores AutoUpdate.XMLVersion as a one-row, one-column table in WSUpdateVers.xml; ReadXML
    ''' reads row 0 back and leaves XMLVersion unchanged on any error.
    ''' </summary>
    Private Sub WriteXML()
        Dim ds As New DataSet
        Dim dt As New DataTable
        dt.Columns.Add("Version")
        dt.Rows.Add(AutoUpdate.XMLVersion)
        ds.Tables.Add(dt)
        ds.WriteXml(Application.StartupPath + "\WSUpdateVers.xml")
    End Sub
    Private Sub ReadXML()
        Dim ds As New DataSet
        Try
            ds.ReadXml(Application.StartupPath + "\WSUpdateVers.xml")
            AutoUpdate.XMLVersion = ds.Tables(0).Rows(0).Item("Version").ToString
        Catch

        End Try
    End Sub

    ''' <summary>
    ''' Anlage in Registry
    ''' </summary>
    Private Sub SchreibePfad()
        Dim encStr, myString As String
        Dim myReg As New CReg
        Dim defaultValue As Object = Nothing
        ' Parent folder of the startup folder, e.g. X:\A\B\Setup becomes X:\A\B.
        myString = Application.StartupPath.Substring(0, Application.StartupPath.LastIndexOf(Path.DirectorySeparatorChar))
        encStr = Encrypt(myString)
        myReg.WriteValue(myReg.HKeyCurrentUser, REGISTRY_EINTRAG, "LanPath", encStr)
        myReg.WriteValue(myReg.HKeyCurrentUser, REGISTRY_EINTRAG, "AppVers", Encrypt("1"))
    End Sub

    ''' <summary>
    ''' DES with its default CBC mode and PKCS7 padding, Base64-encoded; a 10-byte input pads to 16
    ''' bytes and yields 24 characters.
    ''' </summary>
    Function Encrypt(ByVal stringToEncrypt As String) As String

        Try
            mkey = System.Text.Encoding.UTF8.GetBytes(Strings.Left(SEncryptionKey, 8))
            Using des As New DESCryptoServiceProvider
            Dim inputByteArray As Byte()
            inputByteArray = Encoding.UTF8.GetBytes(stringToEncrypt)
            Using ms As New MemoryStream
            Using cs As New CryptoStream(ms, des.CreateEncryptor(mkey, IV), CryptoStreamMode.Write)
            cs.Write(inputByteArray, 0, inputByteArray.Length)
            ' Writes the padded last block; ms.ToArray before this would miss it.
            cs.FlushFinalBlock()
            Return Convert.ToBase64String(ms.ToArray())
            End Using
            End Using
            End Using
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

End Class
