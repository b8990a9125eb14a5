' Module ZipLib: zip archives for backup, export/import and updates, on ICSharpCode.SharpZipLib.
Imports System.IO
Imports ICSharpCode.SharpZipLib.Zip

Public Module ZipLib

    ' Windows-Pfad (mit "\") für die Zip-Bibliothek in die Schreibweise des Systems bringen
    Private Function Pfad(ByVal p As String) As String
        If Path.DirectorySeparatorChar <> "\"c Then Return p.Replace("\"c, Path.DirectorySeparatorChar)
        Return p
    End Function

    ' Packt eine Datei oder ein Verzeichnis (mit Unterverzeichnissen) in die Zip-Datei
    Public Function CreateArchive(ByVal zipDatei As String, ByVal quelle As String) As Boolean
        Try
            zipDatei = Pfad(zipDatei)
            quelle = Pfad(quelle)
            If File.Exists(quelle) Then
                Using zf As ZipFile = ZipFile.Create(zipDatei)
                    zf.BeginUpdate()
                    zf.Add(quelle, Path.GetFileName(quelle))
                    zf.CommitUpdate()
                End Using
            ElseIf Directory.Exists(quelle) Then
                Dim fz As New FastZip
                fz.CreateZip(zipDatei, quelle, True, Nothing)
            Else
                Return False
            End If
            Return File.Exists(zipDatei)
        Catch ex As Exception
            Return False
        End Try
    End Function

    ' Entpackt alle Einträge in das Zielverzeichnis, vorhandene Dateien werden überschrieben
    Public Function ExtractArchive(ByVal zipDatei As String, ByVal ziel As String) As Boolean
        Try
            Dim fz As New FastZip
            fz.ExtractZip(Pfad(zipDatei), Pfad(ziel), Nothing)
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ' Entpackt ein Einstellungs-Import-Archiv; nur gültig, wenn es eine Einstellungsdatei (.rke/.rkn) enthält
    Public Function ExtractImport1(ByVal zipDatei As String, ByVal ziel As String) As Boolean
        Dim gefunden As Boolean = False
        Try
            Using zf As New ZipFile(Pfad(zipDatei))
                For Each ze As ZipEntry In zf
                    If ze.IsFile AndAlso (ze.Name.ToLower.EndsWith(".rke") OrElse ze.Name.ToLower.EndsWith(".rkn")) Then gefunden = True
                Next
            End Using
            If Not gefunden Then Return False
            Return ExtractArchive(zipDatei, ziel)
        Catch ex As Exception
            Return False
        End Try
    End Function

    ' Entpackt ein heruntergeladenes Update in den Setup-Ordner
    Public Sub ExtractUpdate(ByVal zipDatei As String, ByVal ziel As String)
        If Not ExtractArchive(zipDatei, ziel) Then
            Throw New IOException("Das Update " & zipDatei & " konnte nicht entpackt werden.")
        End If
    End Sub

End Module
