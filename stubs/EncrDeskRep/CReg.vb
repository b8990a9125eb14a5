' Stand-in for the EncrDeskRep library's registry helper CReg (the library did not come with
' the source). It reads and writes the registry through Microsoft.Win32.Registry; under Mono
' the registry is kept in files. Key and value names are matched without regard to case, as
' the Windows registry does.
Imports Microsoft.Win32

Namespace Global.EncrDeskRep

    Public Class CReg

        Public ReadOnly Property HKeyCurrentUser() As RegistryKey
            Get
                Return Registry.CurrentUser
            End Get
        End Property

        Public ReadOnly Property HKeyLocalMachine() As RegistryKey
            Get
                Return Registry.LocalMachine
            End Get
        End Property

        Private Function OpenKey(ByVal hive As RegistryKey, ByVal subKey As String, ByVal create As Boolean) As RegistryKey
            Dim key As RegistryKey = hive
            For Each part As String In subKey.Split(New Char() {"\"c}, StringSplitOptions.RemoveEmptyEntries)
                Dim name As String = part
                For Each existing As String In key.GetSubKeyNames()
                    If String.Equals(existing, part, StringComparison.OrdinalIgnoreCase) Then name = existing : Exit For
                Next
                Dim child As RegistryKey = key.OpenSubKey(name, create)
                If child Is Nothing AndAlso create Then child = key.CreateSubKey(name)
                If child Is Nothing Then Return Nothing
                key = child
            Next
            Return key
        End Function

        Private Function ValueName(ByVal key As RegistryKey, ByVal name As String) As String
            For Each existing As String In key.GetValueNames()
                If String.Equals(existing, name, StringComparison.OrdinalIgnoreCase) Then Return existing
            Next
            Return name
        End Function

        Public Function ReadValue(ByVal hive As RegistryKey, ByVal subKey As String, ByVal name As String, ByRef value As Object) As Boolean
            Try
                Dim key As RegistryKey = OpenKey(hive, subKey, False)
                If key Is Nothing Then Return False
                Dim found As Object = key.GetValue(ValueName(key, name))
                If found Is Nothing Then Return False
                value = found
                Return True
            Catch
                Return False
            End Try
        End Function

        Public Function WriteValue(ByVal hive As RegistryKey, ByVal subKey As String, ByVal name As String, ByVal value As Object) As Boolean
            Try
                Dim key As RegistryKey = OpenKey(hive, subKey, True)
                key.SetValue(ValueName(key, name), If(value Is Nothing, "", value))
                key.Flush()
                Return True
            Catch
                Return False
            End Try
        End Function

        Public Function ExistsValue(ByVal hive As RegistryKey, ByVal subKey As String, ByVal name As String) As Boolean
            Try
                Dim key As RegistryKey = OpenKey(hive, subKey, False)
                Return key IsNot Nothing AndAlso key.GetValue(ValueName(key, name)) IsNot Nothing
            Catch
                Return False
            End Try
        End Function

        Public Function CreateSubKey(ByVal hive As RegistryKey, ByVal subKey As String) As Boolean
            Try
                Return OpenKey(hive, subKey, True) IsNot Nothing
            Catch
                Return False
            End Try
        End Function

        Public Function DeleteValue(ByVal hive As RegistryKey, ByVal subKey As String, ByVal name As String) As Boolean
            Try
                Dim key As RegistryKey = OpenKey(hive, subKey, True)
                If key Is Nothing Then Return False
                key.DeleteValue(ValueName(key, name), False)
                Return True
            Catch
                Return False
            End Try
        End Function

    End Class

End Namespace
