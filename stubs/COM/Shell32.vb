' Stands in for the Shell32 COM library (shell32.dll): shortcut objects that keep a .lnk file as plain text (Path, Arguments, WorkingDirectory, Description).
Imports System.IO

Namespace Global.Shell32
    Public Class Shell
        Public Function [NameSpace](ByVal dir As Object) As Folder
            Dim p = CStr(dir)
            If Not Directory.Exists(p) Then Return Nothing
            Return New Folder(p)
        End Function
    End Class

    Public Class ShellClass
        Inherits Shell
    End Class

    Public Class Folder
        Private ReadOnly _path As String

        Friend Sub New(ByVal path As String)
            _path = path
        End Sub

        Public Function Items() As FolderItems
            Return New FolderItems(_path)
        End Function
    End Class

    Public Class FolderItems
        Private ReadOnly _path As String

        Friend Sub New(ByVal path As String)
            _path = path
        End Sub

        Public Function Item(ByVal name As Object) As FolderItem
            Dim sep As String = If(_path.Contains("\"), "\", Path.DirectorySeparatorChar.ToString())
            Dim full = _path.TrimEnd("\"c, "/"c) & sep & CStr(name)
            If Not File.Exists(full) Then Return Nothing
            Return New FolderItem(full)
        End Function
    End Class

    Public Class FolderItem
        Private ReadOnly _file As String

        Friend Sub New(ByVal file As String)
            _file = file
        End Sub

        Public ReadOnly Property GetLink As ShellLinkObject
            Get
                Return New ShellLinkObject(_file)
            End Get
        End Property
    End Class

    Public Class ShellLinkObject
        Private ReadOnly _file As String
        Public Property Path As String = ""
        Public Property Arguments As String = ""
        Public Property WorkingDirectory As String = ""
        Public Property Description As String = ""

        Friend Sub New(ByVal file As String)
            _file = file
            ' Only Key=value lines with these four keys are read, so a binary .lnk made by Windows
            ' is not parsed as a link here, unlike Shell32, which reads the shell link format.
            For Each line In System.IO.File.ReadAllLines(file)
                Dim i = line.IndexOf("="c)
                If i < 0 Then Continue For
                Dim v = line.Substring(i + 1)
                Select Case line.Substring(0, i)
                    Case "Path" : Path = v
                    Case "Arguments" : Arguments = v
                    Case "WorkingDirectory" : WorkingDirectory = v
                    Case "Description" : Description = v
                End Select
            Next
        End Sub

        Public Sub Save()
            System.IO.File.WriteAllLines(_file, New String() {"[Shortcut]", "Path=" & Path, "Arguments=" & Arguments, "WorkingDirectory=" & WorkingDirectory, "Description=" & Description})
        End Sub
    End Class
End Namespace
