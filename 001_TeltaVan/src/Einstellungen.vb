' Reads and writes program settings in three stores. The first is the settings table in
' DBDaten.DSEinstellungen, keyed by the Einstellung column, with text in Wert and binary data in
' OleDaten. The second is a fixed registry key under HKCU or HKLM, reached through CReg, and the
' third is a settings DataSet handed in by the caller. The table methods share one lookup pattern:
' filter by the escaped key, use the first matching row, or add a new row when none matches. Only
' CheckSetKonfigMandant saves changes back through DBDaten, while CreateShortcut stands apart and
' builds a shortcut file through Shell32.
Imports DevExpress.XtraEditors

Module Einstellungen


   ''' <summary>
   ''' Returns Wert of the first row whose Einstellung matches. An empty key, no match or a caught
   ''' exception leaves the function without a Return, so the caller gets Nothing.
   ''' </summary>
   Public Function getKonfigMandant(ByRef einstellung As String) As String

      Try
         If einstellung <> "" Then

            ' Doubling single quotes keeps the filter literal intact, so Abt's becomes Einstellung
            ' = 'Abt''s'. If duplicate keys exist, Select returns them all and only the first row
            ' is read.
            Dim oData() As DataRow = DBDaten.DSEinstellungen.Tables(0).Select("Einstellung = '" & Replace(einstellung, "'", "''") & "'")

            If oData.Length > 0 Then
               Return oData(0).Item("Wert").ToString
            End If

         End If

      Catch exp As Exception
         XtraMessageBox.Show(exp.ToString, exp.Source)

      End Try

   End Function
   ''' <summary>
   ''' Uses the same lookup as getKonfigMandant, but on the first table of the passed DataSet, so it
   ''' can read a settings set other than DSEinstellungen.
   ''' </summary>
   Public Function getKonfigLizenz(ByRef einstellung As String, ByRef ds As DataSet) As String

      Try
         If einstellung <> "" Then
            Dim oData() As DataRow = ds.Tables(0).Select("Einstellung = '" & Replace(einstellung, "'", "''") & "'")

            If oData.Length > 0 Then
               Return oData(0).Item("Wert").ToString
            End If

         End If

      Catch exp As Exception
         XtraMessageBox.Show(exp.ToString, exp.Source)

      End Try

   End Function

   ''' <summary>
   ''' Updates Wert in the first matching row, or appends a new row when the key is absent. The
   ''' change stays in DSEinstellungen until other code saves it.
   ''' </summary>
   Public Sub setKonfigMandant(ByRef einstellung As String, ByRef wert As String)

      Try
         If einstellung <> "" Then

            Dim oData() As DataRow = DBDaten.DSEinstellungen.Tables(0).Select("Einstellung = '" & Replace(einstellung, "'", "''") & "'")

            If oData.Length = 0 Then

               Dim myRow As DataRow = DBDaten.DSEinstellungen.Tables(0).NewRow

               myRow.Item("Einstellung") = einstellung.ToString
               myRow.Item("Wert") = wert.ToString

               DBDaten.DSEinstellungen.Tables(0).Rows.Add(myRow)
            Else
               oData(0).Item("Wert") = wert.ToString
            End If
         End If

      Catch exp As Exception
         XtraMessageBox.Show(exp.ToString, exp.Source)

      End Try

   End Sub

   ''' <summary>
   ''' Performs the same upsert as setKonfigMandant, then saves through
   ''' DBDaten.Update_DSEinstellungenCheck and returns that call's result. An empty key or any
   ''' exception yields False without showing a message.
   ''' </summary>
   Public Function CheckSetKonfigMandant(ByRef einstellung As String, ByRef wert As String) As Boolean

      Try
         If einstellung <> "" Then

            Dim oData() As DataRow = DBDaten.DSEinstellungen.Tables(0).Select("Einstellung = '" & Replace(einstellung, "'", "''") & "'")

            If oData.Length = 0 Then

               Dim myRow As DataRow = DBDaten.DSEinstellungen.Tables(0).NewRow

               myRow.Item("Einstellung") = einstellung.ToString
               myRow.Item("Wert") = wert.ToString

               DBDaten.DSEinstellungen.Tables(0).Rows.Add(myRow)
            Else
               oData(0).Item("Wert") = wert.ToString
            End If


            If DBDaten.Update_DSEinstellungenCheck(False) Then
               Return True
            Else
               Return False
            End If

         End If

      Catch exp As Exception
         Return False
      End Try

   End Function


   ''' <summary>
   ''' Reads a value under the program's fixed registry key, with registryAst choosing the hive. Any
   ''' registryAst other than HKLM or HKCU skips the read, so the initial empty string is returned,
   ''' and an empty einstellung returns Nothing.
   ''' </summary>
   Public Function getKonfigurationProgramm(ByRef einstellung As String, Optional ByRef registryAst As String = "HKCU") As String

      Dim Register As New CReg
      Dim Inhalt As String = ""

      Try
         If einstellung <> "" Then
            Select Case registryAst
               Case "HKLM"
                  Register.ReadValue(Register.HKeyLocalMachine, "Software\Jalsavel\Reisekosten_NET20_10", einstellung, Inhalt)

               Case "HKCU"
                  Register.ReadValue(Register.HKeyCurrentUser, "Software\Jalsavel\Reisekosten_NET20_10", einstellung, Inhalt)
            End Select
            Return IIf(IsDBNull(Inhalt), "", Inhalt)

         End If

      Catch exp As Exception
         XtraMessageBox.Show(exp.ToString, exp.Source)

      End Try

   End Function


   ''' <summary>
   ''' Writes wert under the same fixed key. As with the reader, an unknown registryAst or an empty
   ''' einstellung writes nothing.
   ''' </summary>
   Public Sub setKonfigurationProgramm(ByRef einstellung As String, ByRef wert As Object, Optional ByRef registryAst As String = "HKCU")

      Dim Register As New CReg

      Try
         If einstellung <> "" Then
            Select Case registryAst
               Case "HKLM"
                  Register.WriteValue(Register.HKeyLocalMachine, "Software\Jalsavel\Reisekosten_NET20_10", einstellung, wert)

               Case "HKCU"
                  Register.WriteValue(Register.HKeyCurrentUser, "Software\Jalsavel\Reisekosten_NET20_10", einstellung, wert)
            End Select
         End If

      Catch exp As Exception
         XtraMessageBox.Show(exp.ToString, exp.Source)

      End Try

   End Sub

   ''' <summary>
   ''' DirectCast needs the OleDaten cell to hold a Byte array. A DBNull cell throws, and the Catch
   ''' turns that into Nothing, the same result as a missing key.
   ''' </summary>
   Public Function getKonfigFirmenDatenLogo(ByRef einstellung As String) As Byte()

      Try
         If einstellung <> "" Then

            Dim oData() As DataRow = DBDaten.DSEinstellungen.Tables(0).Select("Einstellung = '" & Replace(einstellung, "'", "''") & "'")

            If oData.Length > 0 Then
               Return DirectCast(oData(0).Item("OleDaten"), Byte())
            End If
         End If

      Catch exp As Exception
         Return Nothing
      End Try
      Return Nothing

   End Function

   ''' <summary>
   ''' Upserts the binary column. A newly added row gets only Einstellung and OleDaten, leaving Wert
   ''' unset, and errors are reported through DBDaten.Alert rather than a message box.
   ''' </summary>
   Public Sub setKonfigFirmenDatenLogo(ByRef einstellung As String, ByRef wert As Byte())

      Try
         If einstellung <> "" Then

            Dim oData() As DataRow = DBDaten.DSEinstellungen.Tables(0).Select("Einstellung = '" & Replace(einstellung, "'", "''") & "'")

            If oData.Length = 0 Then

               Dim myRow As DataRow = DBDaten.DSEinstellungen.Tables(0).NewRow

               myRow.Item("Einstellung") = einstellung.ToString
               myRow.Item("OleDaten") = wert
               DBDaten.DSEinstellungen.Tables(0).Rows.Add(myRow)
            Else
               oData(0).Item("OleDaten") = wert

            End If

         End If

      Catch exp As Exception
         DBDaten.Alert(exp.ToString, "Modul: Einstellungen")

      End Try

   End Sub

   ''' <summary>
   ''' Creates or overwrites sLinkFile as a shortcut to sTargetFile. Every failure is swallowed by
   ''' the empty Catch, so the caller gets no signal.
   ''' </summary>
   Public Function CreateShortcut(ByVal sLinkFile As String, ByVal sTargetFile As String, Optional ByVal sArguments As String = vbNullString, Optional ByVal sDescription As String = vbNullString, Optional ByVal sWorkingDir As String = vbNullString)
      Try
         '==========================================================================
         ' Erstellt eine Verknüpfung zu einem beliebigen Ordner,
         ' Dateien etc.
         '==========================================================================
         Dim oShell As New Shell32.Shell
         Dim oLink As Shell32.ShellLinkObject
         Dim oFolder As Shell32.Folder
         Dim sFolder As String 'Ordner, in dem der Link erstellt werden soll
         Dim sFile As String   'Name des Links (mit Extension!)

         '==========================================================================
         ' 1. Leere Datei anlegen
         '==========================================================================
         With New System.IO.StreamWriter(sLinkFile)

            '==========================================================================
            ' 2. Ordner und Dateiname auslesen
            ' (wird für NameSpace und Items benötigt)
            '==========================================================================
            sFolder = Left(sLinkFile, InStrRev(sLinkFile, "\") - 1)
            ' Splitting at the last backslash turns C:\Links\App.lnk into the folder C:\Links and
            ' the item name App.lnk. A path with no backslash gives Left a length of -1, which
            ' raises and ends in the Catch.
            sFile = Mid(sLinkFile, InStrRev(sLinkFile, "\") + 1)

            ' Closing at once leaves an empty file on disk, which the shell folder must list
            ' before GetLink can be called on its item.
            .Close()
         End With

         '==========================================================================
         ' 3. Ordner ansprechen, Datei in Auflistung finden
         '==========================================================================
         oFolder = oShell.NameSpace(sFolder)
         oLink = oFolder.Items.Item(sFile).GetLink

         '==========================================================================
         ' 4.Eigenschaften des Links bearbeiten
         ' Path ist Bestandteil eines LINKS, deshalb muss der Link erst gefunden werden!
         ' Name, Icon und Description ist Bestandteil des ITEMS!
         '==========================================================================
         With oLink
            ' The optional parameters default to vbNullString, which compares equal to "", so
            ' omitted arguments leave these properties untouched. Path, by contrast, is always
            ' set.
            If sArguments <> "" Then
               .Arguments = sArguments
            End If
            If sDescription <> "" Then
               .Description = sDescription
            End If
            If sWorkingDir <> "" Then
               .WorkingDirectory = sWorkingDir
            End If
            .Path = sTargetFile
            ' Save writes the edited properties into the file created in step 1.
            .Save()
         End With

         '==========================================================================
         ' 5. Windows freigeben, läuft sonst unter Win7 eventuell nicht!
         '==========================================================================
         oLink = Nothing
         oFolder = Nothing
         oShell = Nothing

      Catch
      End Try
   End Function


End Module
