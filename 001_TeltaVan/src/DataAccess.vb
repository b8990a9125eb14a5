' Works out which travel-expense database the program opens, builds the OLE DB connection strings
' for it, and stores them with the derived folder paths in the shared Daten and Variablen state.
' CreateConnection runs at start-up. It reads the application's registry values, picks a folder
' from the admin, local or LAN setting, and falls back to a recent database or a copy of the
' template named Neu; on the way it may show dialogs or end the process. CreateNewConn switches to
' a database given by its full path, and CreateNewDB starts again from the template. All three
' test the database with a field check and a Reisen query, then call WriteFTP_XML, which writes a
' default settings file beside it. WriteRecent keeps the four recent-file buttons and the matching
' registry entries in step.
Imports System
Imports System.Data
Imports System.Data.Common
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.Windows.Forms
Imports System.Reflection
Imports System.Drawing.Drawing2D
Imports System.Text
Imports System.IO
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid
Imports ADODB
Imports DevExpress.XtraGrid
Imports DevExpress.XtraBars
Imports System.Threading
Imports System.Xml

Public Class DataAccess

   Public Shared asm As System.Reflection.Assembly

   ''' <summary>
   ''' The Daten folder under the executable's directory, worked out once when the class is first
   ''' used.
   ''' </summary>
   Public Shared _p As String = (New System.IO.FileInfo(System.Reflection.Assembly.GetExecutingAssembly().Location)).DirectoryName & "\Daten"

   Public Shared da As OleDbDataAdapter
   Public Shared da1 As OleDbDataAdapter
   Public Shared Err As Boolean = False
   Public Shared DA_Conn As OleDbConnection
   Public Shared DA1_Conn As OleDbConnection
   Public Shared Conn As OleDbConnection
   Public Shared Conn1 As OleDbConnection
   Public Shared daReisen As System.Data.OleDb.OleDbDataAdapter
   Public Shared daVListe As System.Data.OleDb.OleDbDataAdapter
   Public Shared daTermine As System.Data.OleDb.OleDbDataAdapter
   Public Shared daATermine As System.Data.OleDb.OleDbDataAdapter

   Public Shared Sub CreateFolder(ByVal Path As String)
      If Not System.IO.Directory.Exists(Path) Then
         System.IO.Directory.CreateDirectory(Path)
      End If
   End Sub
   ''' <summary>
   ''' Copies only the top-level files of Origen, overwriting existing ones. The destination is
   ''' created inside the loop, so an empty source creates no destination. A failure on one file is
   ''' swallowed and the loop moves on, and DoEvents keeps the form responsive during long copies.
   ''' </summary>
   Public Shared Sub CopyDirectory1(ByVal Origen As String, ByVal Destino As String)
      Dim Archivo As System.IO.FileInfo
      Dim Directorio As New System.IO.DirectoryInfo(Origen)
      Dim Ex As Exception
      For Each Archivo In Directorio.GetFiles
         If Not System.IO.Directory.Exists(Destino) Then
            System.IO.Directory.CreateDirectory(Destino)
         End If
         Try
            Archivo.CopyTo(System.IO.Path.Combine(Destino, Archivo.Name), True)
         Catch Ex
         End Try
         Application.DoEvents()
      Next

   End Sub

   ''' <summary>
   ''' Chooses and opens the working database at start-up and returns True only when the final
   ''' Reisen query succeeds. With _rkcheck = 1, the folder tree is rebuilt and a fresh Neu database
   ''' replaces whatever was chosen before. Some branches end the process outright with End instead
   ''' of returning.
   ''' </summary>
   Public Shared Function CreateConnection(Optional ByVal _rkcheck As Integer = 0) As Boolean
      Try
         Dim RkSubVersion As Object
         Dim RkLocalPath As Object
         Dim LocalInstallPath As Object
         Dim Recent1 As Object
         Dim Recent2 As Object
         Dim Recent3 As Object
         Dim Recent4 As Object
         Dim AdminLanPath As String
         Dim _LocalPath As String
         Dim _AdminPath As String
         Dim _hasAdmin As Boolean
         Dim _askDB As Boolean

         Dim Reg As New CReg
         Dim cc As New crypto
         ' AppVers is stored encrypted, and its decrypted value must convert with CInt. If it does
         ' not, the outer Catch shows the error and returns False. A value of 0 later selects the
         ' machine-wide LocalPath and any other value selects the per-user LanPath.
         Reg.ReadValue(Reg.HKeyCurrentUser, "Software\Jalsavel\Reisekosten_NET20_10", "AppVers", RkSubVersion)
         Dim _appvers As Integer = CInt(cc.Decrypt(RkSubVersion.ToString))

         Reg.ReadValue(Reg.HKeyLocalMachine, "Software\Jalsavel\Reisekosten_NET20_10", "InstallDir", LocalInstallPath)
         Daten.InstallDir = LocalInstallPath.ToString

         ' Recent entries hold full paths without the .rkdb extension, as the File.Exists checks
         ' below show by appending it.
         Reg.ReadValue(Reg.HKeyCurrentUser, "Software\Jalsavel\Reisekosten_NET20_10", "Recent1", Recent1)
         Daten.Recent1 = Recent1.ToString
         Reg.ReadValue(Reg.HKeyCurrentUser, "Software\Jalsavel\Reisekosten_NET20_10", "Recent2", Recent2)
         Daten.Recent2 = Recent2.ToString
         Reg.ReadValue(Reg.HKeyCurrentUser, "Software\Jalsavel\Reisekosten_NET20_10", "Recent3", Recent3)
         Daten.Recent3 = Recent3.ToString
         Reg.ReadValue(Reg.HKeyCurrentUser, "Software\Jalsavel\Reisekosten_NET20_10", "Recent4", Recent4)
         Daten.Recent4 = Recent4.ToString

         _hasAdmin = False
         ' Order of choice for the data folder: a non-empty AdminLanPath, then LocalPath when
         ' AdminLanPath exists but is empty. Without AdminLanPath, AppVers decides between
         ' LocalPath and LanPath. The chosen value is decrypted below.
         If Reg.ExistsValue(Reg.HKeyLocalMachine, "Software\Jalsavel\Reisekosten_NET20_10", "AdminLanPath") Then
            _hasAdmin = True
            Reg.ReadValue(Reg.HKeyLocalMachine, "Software\Jalsavel\Reisekosten_NET20_10", "AdminLanPath", AdminLanPath)
            If AdminLanPath.ToString = "" Then
               Reg.ReadValue(Reg.HKeyLocalMachine, "Software\Jalsavel\Reisekosten_NET20_10", "LocalPath", RkLocalPath)
            Else
               Reg.ReadValue(Reg.HKeyLocalMachine, "Software\Jalsavel\Reisekosten_NET20_10", "AdminLanPath", RkLocalPath)
            End If
         Else
            If _appvers = 0 Then
               Reg.ReadValue(Reg.HKeyLocalMachine, "Software\Jalsavel\Reisekosten_NET20_10", "LocalPath", RkLocalPath)
            Else
               Reg.ReadValue(Reg.HKeyCurrentUser, "Software\Jalsavel\Reisekosten_NET20_10", "LanPath", RkLocalPath)
            End If
         End If
         _AdminPath = cc.Decrypt(RkLocalPath.ToString)

         ' Once a client database has been chosen, its stored folder is used and all the selection
         ' and dialog logic below is skipped.
         If Variablen._RKDB <> "Kein Mandant gewählt" Then
            _AdminPath = Variablen._RKP
         Else
            _askDB = True
            If Not Daten.Recent1.ToString = "" Then
               If File.Exists(Daten.Recent1.ToString & ".rkdb") Then
                  Dim _strx As String
                  Dim _strz As String
                  Dim _lngPfad As Array
                  Dim _i As Integer
                  _strx = Daten.Recent1.ToString
                  _strx = Replace(_strx, "/", "\")
                  _lngPfad = Split(_strx, "\")
                  ' The loop leaves the last path segment in _strz. For "D:\Reisen\Firma" the
                  ' segments are D:, Reisen and Firma, so _strz is "Firma". Left then cuts off 5+1
                  ' characters, which gives "D:\Reisen".
                  For _i = 0 To UBound(_lngPfad)
                     _strz = _lngPfad(_i)
                  Next
                  ' With an admin path, the recent database is accepted without asking only when
                  ' it lies directly in that folder. Without one, any existing recent database is
                  ' accepted.
                  If _hasAdmin Then
                     If Left(Daten.Recent1.ToString, Len(Daten.Recent1.ToString) - (Len(_strz.ToString) + 1)) = _AdminPath Then
                        _AdminPath = Left(Daten.Recent1.ToString, Len(Daten.Recent1.ToString) - (Len(_strz.ToString) + 1))
                        _askDB = False
                     End If
                  Else
                     _askDB = False
                  End If

               End If
            End If

            If _askDB = True Then
               ' The folder holds at least one database other than Neu.rkdb, so the user picks
               ' one. The choice is saved as Recent1, with a backslash added when the folder lacks
               ' one, and control passes to main(). Cancelling the dialog ends the process.
               If CheckDB_InPath(_AdminPath, ".rkdb") Then
                  Dim f As New OpenReise(_AdminPath)
                  If f.ShowDialog() = Windows.Forms.DialogResult.OK Then

                     If f._pfad.EndsWith("\") = True Then
                        Reg.WriteValue(Reg.HKeyCurrentUser, "Software\Jalsavel\Reisekosten_NET20_10", "Recent1", f._pfad & f.ListBoxControl1.SelectedValue.ToString)
                     Else
                        Reg.WriteValue(Reg.HKeyCurrentUser, "Software\Jalsavel\Reisekosten_NET20_10", "Recent1", f._pfad & "\" & f.ListBoxControl1.SelectedValue.ToString)
                     End If

                     main()
                  Else
                     End
                  End If
               Else
                  ' No selectable database exists. The user may create one or quit. Setting _RKDB
                  ' back to the no-client text sends execution into the template-copy branch
                  ' below.
                  If Directory.Exists(_AdminPath) Then
                     If XtraMessageBox.Show("Möchten Sie eine neue Datenbank anlegen, dann klicken Sie 'OK'. Mit 'Abbrechen' wird das Programm beendet.", Setup.ProgName & " Datenverbindung", Windows.Forms.MessageBoxButtons.OKCancel) = Windows.Forms.DialogResult.OK Then
                        Variablen._RKDB = "Kein Mandant gewählt"
                     Else
                        End
                     End If
                  Else
                     ' When the folder is missing, OK falls back to the machine-wide LocalPath.
                     ' AppVers is rewritten as an encrypted 0, so later start-ups also take the
                     ' LocalPath branch.
                     If XtraMessageBox.Show("Möchten Sie eine neue Datenbank im Standardpfad anlegen, dann klicken Sie 'OK'. Mit 'Abbrechen' wird das Programm beendet.", Setup.ProgName & " Datenverbindung", Windows.Forms.MessageBoxButtons.OKCancel) = Windows.Forms.DialogResult.OK Then
                     Else
                        End
                     End If
                     Reg.ReadValue(Reg.HKeyLocalMachine, "Software\Jalsavel\Reisekosten_NET20_10", "LocalPath", _LocalPath)
                     _AdminPath = cc.Decrypt(_LocalPath)
                     Variablen._RKDB = "Kein Mandant gewählt"
                     Reg.WriteValue(Reg.HKeyCurrentUser, "Software\Jalsavel\Reisekosten_NET20_10", "AppVers", cc.Encrypt("0"))
                  End If
               End If
            End If

         End If

         UserLog.General = cc.Decrypt("")

         Daten.PhysDBPath = _AdminPath
         Dim _conn As String
         Dim _connL As String
         Dim _dbpath1 As String
         Dim _dbpath2 As String
         Dim _dbpass As String
         Dim _dbpass2 As String
         Dim _dbName As String
         _conn = "Provider=" & Variablen.DBProvider & ";Data Source="
         _connL = _AdminPath.ToString
         _dbpass = ";Jet OLEDB:Database Password=" & UserLog.General
         _dbpass2 = ";Jet OLEDB:Database Password=" & cc.Decrypt("EkmN4hpu2Ns=")

         ' With no client chosen, the first of Recent1 to Recent4 whose .rkdb file exists is used.
         ' If none exists, the template is copied over any existing Neu.rkdb in the folder.
         If Variablen._RKDB = "Kein Mandant gewählt" Then
            If Daten.Recent1.ToString = "" Then
               File.Copy(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\Jalsavel\Reisekosten\Templates\Reisekosten_tmp.rkdb", _AdminPath & "\" & "Neu.rkdb", True)
               _dbName = "Neu.rkdb"
               Variablen._RKDB = "Neu"
            Else
               Dim _str As String = ""
               If File.Exists(Daten.Recent1.ToString & ".rkdb") Then
                  _str = Daten.Recent1.ToString
               ElseIf File.Exists(Daten.Recent2.ToString & ".rkdb") Then
                  _str = Daten.Recent2.ToString
               ElseIf File.Exists(Daten.Recent3.ToString & ".rkdb") Then
                  _str = Daten.Recent3.ToString
               ElseIf File.Exists(Daten.Recent4.ToString & ".rkdb") Then
                  _str = Daten.Recent4.ToString
               End If

               If Not _str = "" Then
                  Dim _strx As String
                  Dim _strz As String
                  Dim _lngPfad As Array
                  Dim _i As Integer
                  _strx = _str.ToString
                  _strx = Replace(_strx, "/", "\")
                  _lngPfad = Split(_strx, "\")
                  For _i = 0 To UBound(_lngPfad)
                     _strz = _lngPfad(_i)
                  Next
                  ' For a recent entry "D:\Reisen\Firma" this gives _dbName "Firma.rkdb", _RKDB
                  ' "Firma" and _AdminPath "D:\Reisen". The connection then points at that folder,
                  ' not at the registry folder.
                  _dbName = _strz & ".rkdb"
                  Variablen._RKDB = _strz
                  _AdminPath = Left(_str.ToString, Len(_str.ToString) - (Len(_strz.ToString) + 1))
                  _connL = _AdminPath.ToString
               Else
                  File.Copy(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\JalsaVel\Reisekosten\Templates\Reisekosten_tmp.rkdb", _AdminPath & "\" & "Neu.rkdb", True)
                  _dbName = "Neu.rkdb"
                  Variablen._RKDB = "Neu"
               End If
            End If
            System.Windows.Forms.Application.DoEvents()

            ' A newly copied database goes through Setup's version read and UpdateDB before any
            ' connection test. PhysDB and PhysPauschalen are set first so they point at the new
            ' file and the template folder while that runs.
            If Variablen._RKDB = "Neu" Then
               Dim frmSetup As New Setup

               If Daten.PhysDB = "" Then
                  Daten.PhysDB = _AdminPath & "\" & "Neu.rkdb"
               End If

               Daten.PhysPauschalen = _AdminPath & "\Templates\Pauschalen.rkdb"

               Dim _DBVers As String
               _DBVers = frmSetup.GetVersion
               System.Threading.Thread.Sleep(10)
               System.Windows.Forms.Application.DoEvents()
               frmSetup.UpdateDB(_DBVers)
               System.Threading.Thread.Sleep(10)
               System.Windows.Forms.Application.DoEvents()
            End If
         Else
            _dbName = Variablen._RKDB.ToString & ".rkdb"
         End If

         ' This runs after the selection above and overrides it. It creates the folder, System and
         ' Templates, copies both templates over any existing files, and makes Neu the active
         ' database.
         If _rkcheck = 1 Then
            CreateFolder(_AdminPath)
            CreateFolder(_AdminPath & "\System")
            CreateFolder(_AdminPath & "\Templates")
            File.Copy(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\JalsaVel\Reisekosten\Templates\Pauschalen.rkdb", _AdminPath & "\Templates\Pauschalen.rkdb", True)
            File.Copy(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\JalsaVel\Reisekosten\Templates\Reisekosten_tmp.rkdb", _AdminPath & "\" & "Neu.rkdb", True)
            _dbName = "Neu.rkdb"
            Variablen._RKDB = "Neu"
         End If

         ' These values are the ones the rest of the program reads. ConnSKR points at SKR.rkdb in
         ' the program's own startup folder and uses the main database password.
         _dbpath1 = _conn & _connL & "\" & _dbName & _dbpass
         _dbpath2 = _conn & _connL & "\Templates\Pauschalen.rkdb" & _dbpass2
         Daten.ConnReisen = _dbpath1
         Daten.ConnPauschalen = _dbpath2
         Daten.PhysTemp = _AdminPath & "\System"
         Daten.PhysSetup = _AdminPath & "\System\Setup"
         Daten.PhysBasisSetup = _AdminPath & "\System\Basis"
         Daten.PhysDB = _AdminPath & "\" & _dbName
         Daten.PhysPauschalen = _AdminPath & "\Templates\Pauschalen.rkdb"
         Daten.ConnSKR = _conn & Windows.Forms.Application.StartupPath & "\SKR.rkdb" & _dbpass

         Dim connection As OleDb.OleDbConnection
         Try
            Dim strSQL As String
            Dim adp99 As OleDbDataAdapter
            Dim ds99 As DataSet
            ' Runs Setup.DBNewFieldCheck against the chosen file. If it fails, the AlterDB dialog
            ' is shown and the process ends either way. On Cancel, Recent1 is cleared first so the
            ' next start does not pick the same database again.
            connection = New OleDbConnection(_dbpath1)

            strSQL = Setup.DBNewFieldCheck

            adp99 = New OleDbDataAdapter(strSQL, connection)
            ds99 = New DataSet
            ds99.Clear()
            connection.Open()
            adp99.Fill(ds99)
            connection.Close()
            connection = Nothing
            ds99.Dispose()
         Catch ex As Exception
            connection.Close()
            connection = Nothing
            If connection Is Nothing Then
               Dim f As New AlterDB(False, "")
               If f.ShowDialog = Windows.Forms.DialogResult.OK Then
                  XtraMessageBox.Show("Das Programm muß jetzt beendet werden. Bitte starten Sie das Programm anschließend erneut!")
                  End
               Else
                  Reg.WriteValue(Reg.HKeyCurrentUser, "Software\Jalsavel\Reisekosten_NET20_10", "Recent1", "")
                  XtraMessageBox.Show("Das Programm muß jetzt beendet werden. Bitte starten Sie das Programm anschließend erneut!")
                  End
               End If
            End If
            Exit Function
         End Try
         ' The version check is skipped for a new database because UpdateDB has already run on it,
         ' and its errors are ignored.
         Try
            If Variablen._RKDB <> "Neu" Then
               Dim x As New Setup
               x.CheckVersion()
            End If
         Catch ex As Exception

         End Try

         ' Loading Reisen is the success test. Only when it fills does the settings XML get
         ' written and the function return True.
         Try
            Dim connection2 As New OleDb.OleDbConnection(_dbpath1)
            Dim adp As New OleDbDataAdapter("SELECT * FROM Reisen", connection2)
            Dim ds As New DataSet
            ds.Clear()
            connection2.Open()
            adp.Fill(ds)
            connection2.Close()
            connection2 = Nothing
            ds.Dispose()
            WriteFTP_XML()
            CreateConnection = True
         Catch ex As Exception
            CreateConnection = False
         End Try

      Catch ex As Exception
         XtraMessageBox.Show(ex.ToString, ex.Source)
         CreateConnection = False
      End Try

   End Function

   ''' <summary>
   ''' Returns True at the first file whose extension equals strExtension, which must include the
   ''' dot, e.g. ".rkdb", unless the file is the Neu file. A missing or unreadable folder gives
   ''' False instead of an exception.
   ''' </summary>
   Public Shared Function CheckDB_InPath(ByVal strPath As String, ByVal strExtension As String) As Boolean
      Dim dInfo As DirectoryInfo
      Dim fInfo As FileInfo
      Try
         dInfo = New DirectoryInfo(strPath)

         For Each fInfo In dInfo.GetFiles
            If fInfo.Extension = strExtension And fInfo.Name <> "Neu" + strExtension Then
               Return True
            End If
         Next
         Return False
      Catch ex As Exception
         Return False
      End Try
   End Function

   ''' <summary>
   ''' Switches to the database at _dbpath, a full path without the .rkdb extension. When both the
   ''' folder and the name match the current database, nothing runs and the function returns its
   ''' default False.
   ''' </summary>
   Public Shared Function CreateNewConn(ByVal _dbpath As String) As Boolean
      Try
         Dim _conn As String
         Dim _connL As String
         Dim _dbFile As String
         Dim _dbpath1 As String
         Dim _dbpath2 As String
         Dim _pass As String
         Dim _pass2 As String
         Dim cc As New crypto
         Dim _dbName As String
         Dim _lngPfad As Array
         Dim _i As Integer
         Dim _strx As String

         ' As in CreateConnection, the loop leaves the last segment: "D:\Reisen\Firma" yields
         ' _dbName "Firma", _dbFile "Firma.rkdb" and folder "D:\Reisen".
         _strx = _dbpath.ToString
         _strx = Replace(_strx, "/", "\")
         _lngPfad = Split(_strx, "\")
         For _i = 0 To UBound(_lngPfad)
            _dbName = _lngPfad(_i)
         Next

         _dbFile = _dbName & ".rkdb"

         ' Or means a change of either the folder or the database name is enough to rebuild the
         ' connection.
         If Not Daten.PhysDBPath = Left(_dbpath.ToString, Len(_dbpath.ToString) - (Len(_dbName.ToString) + 1)) Or Not Variablen._RKDB = _dbName Then

            Variablen._RKDB = _dbName

            Dim _str As String
            _str = Left(_dbpath.ToString, Len(_dbpath.ToString) - (Len(_dbName.ToString) + 1))

            Daten.PhysDBPath = _str
            _conn = "Provider=" & Variablen.DBProvider & ";Data Source="
            _connL = _str.ToString
            _pass = ";Jet OLEDB:Database Password=" & UserLog.General
            _pass2 = ";Jet OLEDB:Database Password=" & cc.Decrypt("EkmN4hpu2Ns=")

            _dbpath1 = _conn & _connL & "\" & _dbFile & _pass
            _dbpath2 = _conn & _connL & "\Templates\Pauschalen.rkdb" & _pass2
            Daten.ConnReisen = _dbpath1
            Daten.ConnPauschalen = _dbpath2
            Daten.PhysTemp = _str & "\System\"
            Dim connection As OleDb.OleDbConnection
            Try
               Dim strSQL As String
               Dim adp99 As OleDbDataAdapter
               Dim ds99 As DataSet
               ' The same field check as at start-up. If it fails, the process ends after the
               ' AlterDB dialog, and on Cancel the saved Recent1 is cleared.
               connection = New OleDbConnection(_dbpath1)
               strSQL = Setup.DBNewFieldCheck
               adp99 = New OleDbDataAdapter(strSQL, connection)

               ds99 = New DataSet
               ds99.Clear()
               connection.Open()
               adp99.Fill(ds99)
               connection.Close()
               connection = Nothing
               ds99.Dispose()
            Catch ex As Exception
               connection.Close()
               connection = Nothing
               If connection Is Nothing Then
                  Dim f As New AlterDB(False, "")
                  If f.ShowDialog = Windows.Forms.DialogResult.OK Then
                     XtraMessageBox.Show("Das Programm muß jetzt beendet werden. Bitte starten Sie das Programm anschließend erneut!")
                     End
                  Else
                     Dim Reg As New CReg
                     Reg.WriteValue(Reg.HKeyCurrentUser, "Software\Jalsavel\Reisekosten_NET20_10", "Recent1", "")
                     XtraMessageBox.Show("Das Programm muß jetzt beendet werden. Bitte starten Sie das Programm anschließend erneut!")
                     End
                  End If
               End If
               Exit Function
            End Try
            ' Unlike CreateConnection, the version check runs here for every switched database,
            ' and its errors are ignored.
            Try
               Dim x As New Setup
               x.CheckVersion()
            Catch ex As Exception

            End Try

            ' True is returned only when the Reisen table loads, and the settings XML is written
            ' only in that case.
            Try
               Dim connection2 As New OleDb.OleDbConnection(_dbpath1)
               Dim adp As New OleDbDataAdapter("SELECT * FROM reisen", connection2)
               Dim ds As New DataSet
               ds.Clear()
               connection2.Open()
               adp.Fill(ds)
               connection2.Close()
               connection2 = Nothing
               ds.Dispose()
               WriteFTP_XML()
               CreateNewConn = True
            Catch ex As Exception
               CreateNewConn = False
            End Try
         End If

      Catch ex As Exception
         XtraMessageBox.Show(ex.ToString, ex.Source)
         CreateNewConn = False
      End Try
   End Function

   ''' <summary>
   ''' Resolves the data folder from the registry exactly as CreateConnection does, but with no
   ''' recent-file or dialog handling. It then overwrites Neu.rkdb there with the template and makes
   ''' it active. It is declared without a return type, so it returns True or False as an Object.
   ''' </summary>
   Public Shared Function CreateNewDB()
      Try
         Dim _conn As String
         Dim _connL As String
         Dim _dbpath1 As String
         Dim _dbpath2 As String
         Dim _pass As String
         Dim _DBName As String
         Dim _pass2 As String
         Dim RkSubVersion As Object
         Dim RkLocalPath As Object
         Dim AdminLanPath As String
         Dim _AdminPath As String
         Dim cc As New crypto

         Dim Reg As New CReg
         Reg.ReadValue(Reg.HKeyCurrentUser, "Software\Jalsavel\Reisekosten_NET20_10", "AppVers", RkSubVersion)
         ' A non-numeric AppVers makes CInt throw. The outer Catch shows the error and returns
         ' False before any file is copied.
         Dim _appvers As Integer = CInt(cc.Decrypt(RkSubVersion.ToString))

         If Reg.ExistsValue(Reg.HKeyLocalMachine, "Software\Jalsavel\Reisekosten_NET20_10", "AdminLanPath") Then
            Reg.ReadValue(Reg.HKeyLocalMachine, "Software\Jalsavel\Reisekosten_NET20_10", "AdminLanPath", AdminLanPath)
            If AdminLanPath.ToString = "" Then
               Reg.ReadValue(Reg.HKeyLocalMachine, "Software\Jalsavel\Reisekosten_NET20_10", "LocalPath", RkLocalPath)
            Else
               Reg.ReadValue(Reg.HKeyLocalMachine, "Software\Jalsavel\Reisekosten_NET20_10", "AdminLanPath", RkLocalPath)
            End If
         Else
            If _appvers = 0 Then
               Reg.ReadValue(Reg.HKeyLocalMachine, "Software\Jalsavel\Reisekosten_NET20_10", "LocalPath", RkLocalPath)
            Else
               Reg.ReadValue(Reg.HKeyCurrentUser, "Software\Jalsavel\Reisekosten_NET20_10", "LanPath", RkLocalPath)
            End If
         End If
         _AdminPath = cc.Decrypt(RkLocalPath.ToString)

         _conn = "Provider=" & Variablen.DBProvider & ";Data Source="
         _connL = _AdminPath.ToString
         _pass = ";Jet OLEDB:Database Password=" & UserLog.General
         _pass2 = ";Jet OLEDB:Database Password=" & cc.Decrypt("EkmN4hpu2Ns=")

         File.Copy(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\JalsaVel\Reisekosten\Templates\Reisekosten_tmp.rkdb", _AdminPath & "\" & "Neu.rkdb", True)
         _DBName = "Neu.rkdb"
         Variablen._RKDB = "Neu"

         _dbpath1 = _conn & _connL & "\" & _DBName & _pass
         _dbpath2 = _conn & _connL & "\Templates\Pauschalen.rkdb" & _pass2
         Daten.ConnReisen = _dbpath1
         Daten.ConnPauschalen = _dbpath2
         Daten.PhysTemp = _AdminPath & "\System\"

         Daten.PhysDBPath = _AdminPath
         Try
            ' Stores the running product version as the Runtime setting in the new file. A failure
            ' is shown but does not stop the connection test.
            Import.sqlExecute("INSERT INTO [Einstellungen] (Einstellung, Wert) Values ('Runtime','" & Windows.Forms.Application.ProductVersion.ToString & "')", Daten.ConnReisen)
         Catch ex As Exception
            XtraMessageBox.Show(ex.ToString, ex.Source)
         End Try
         Try
            Dim connection As New OleDb.OleDbConnection(_dbpath1)
            ' The adapter is given the connection string, so Fill opens and closes its own
            ' connection. The separate connection object is never opened.
            Dim adp As New OleDbDataAdapter("SELECT * FROM reisen", _dbpath1)
            Dim ds As New DataSet
            ds.Clear()
            adp.Fill(ds)
            connection.Close()
            connection = Nothing
            ds.Dispose()
            WriteFTP_XML()
            CreateNewDB = True
         Catch ex As Exception
            XtraMessageBox.Show(ex.ToString, ex.Source)
            CreateNewDB = False
         End Try

      Catch ex As Exception
         XtraMessageBox.Show(ex.ToString, ex.Source)
         CreateNewDB = False
      End Try
   End Function

   ''' <summary>
   ''' Moves _strRecent to the top of the four recent buttons and saves them as Recent1 to Recent4.
   ''' Nothing changes when it already heads the list.
   ''' </summary>
   Public Shared Sub WriteRecent(ByVal _strRecent As String)
      Dim _rc_All(3) As BarButtonItem
    _rc_All(0) = MainForm.BarButton_last1
    _rc_All(1) = MainForm.BarButton_last2
    _rc_All(2) = MainForm.BarButton_last3
    _rc_All(3) = MainForm.BarButton_last4
    Dim Reg As New CReg

    Try
      If _strRecent <> _rc_All(0).Caption.ToString Then
        Dim test As Integer
        ' Each slot from the bottom up takes the caption above it, unless that caption is the new
        ' entry. With A,B,C,D and new entry C, slot 3 keeps D, B moves to slot 2 and A to slot 1,
        ' giving C,A,B,D. With new entry E the result is E,A,B,C.
        For test = 3 To 1 Step -1
          If _rc_All(test - 1).Visibility = BarItemVisibility.Always And _rc_All(test - 1).Caption <> _strRecent Then
            _rc_All(test).Caption = _rc_All(test - 1).Caption
          End If
        Next
        _rc_All(0).Caption = _strRecent

        ' Equal captions in the last two slots would show a duplicate, so slot 4 is cleared and
        ' hidden.
        If _rc_All(2).Caption = _rc_All(3).Caption Then
          _rc_All(3).Caption = ""
          _rc_All(3).Visibility = BarItemVisibility.Never
        End If

        ' Captions of one character or fewer are saved as empty values, which CreateConnection
        ' treats as no recent entry.
        For test = 0 To 3
          If Len(_rc_All(test).Caption.ToString) > 1 Then
            Reg.WriteValue(Reg.HKeyCurrentUser, "Software\Jalsavel\Reisekosten_NET20_10", "Recent" & test + 1, _rc_All(test).Caption.ToString)
          Else
            Reg.WriteValue(Reg.HKeyCurrentUser, "Software\Jalsavel\Reisekosten_NET20_10", "Recent" & test + 1, "")
          End If
        Next
      End If
    Catch ex As Exception
      XtraMessageBox.Show(ex.ToString, ex.Source)
    End Try

  End Sub
  ''' <summary>
  ''' Creates reisekostenrz.xml in the database folder only when it does not exist, so an edited
  ''' file is never overwritten. It holds an FTP root with version and application attributes and an
  ''' Items element with four child values. Errors are shown, and no return value is assigned, so
  ''' the result is Nothing.
  ''' </summary>
  Public Shared Function WriteFTP_XML()
    Try
      If Not File.Exists(Daten.PhysDBPath + "\reisekostenrz.xml") Then
        Dim xmlwriter As New XmlTextWriter(Daten.PhysDBPath + "\reisekostenrz.xml", System.Text.Encoding.UTF8)
        xmlwriter.Formatting = System.Xml.Formatting.Indented
        xmlwriter.WriteStartElement("FTP")
        xmlwriter.WriteAttributeString("version", "1.0")
        xmlwriter.WriteAttributeString("application", Application.ProductName)
        xmlwriter.WriteStartElement("Items")
        xmlwriter.WriteElementString("Firmen-BeraterNr", "...")
        xmlwriter.WriteElementString("Account", "...")
        xmlwriter.WriteElementString("Passwort", "...")
        xmlwriter.WriteElementString("DownloadPfad", "...")
        xmlwriter.WriteEndElement()
        xmlwriter.WriteEndElement()
        xmlwriter.Close()
      End If
    Catch ex As Exception
      XtraMessageBox.Show(ex.ToString, ex.Source)
    End Try
  End Function

End Class
