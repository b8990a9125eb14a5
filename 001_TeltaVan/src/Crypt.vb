' Class Tools.Crypt.Crypt: holds the database password for import/export files (Form1.ReiseBearbeiten reads Crypt.General).
Namespace Tools.Crypt

    Public NotInheritable Class Crypt

        Public Shared ReadOnly Property General() As String
            Get
                Return UserLog.General
            End Get
        End Property

    End Class

End Namespace
