' Stands in for the ADODB COM library (msado15.dll): the Fields/Field pair that CDO.Configuration exposes.
Namespace Global.ADODB
    Public Class Field
        Public Property Value As Object
    End Class

    Public Class Fields
        Private ReadOnly _items As New Dictionary(Of String, Field)(StringComparer.OrdinalIgnoreCase)

        Default Public ReadOnly Property Item(ByVal name As String) As Field
            Get
                Dim f As Field = Nothing
                If Not _items.TryGetValue(name, f) Then
                    f = New Field
                    _items(name) = f
                End If
                Return f
            End Get
        End Property

        ' Values are read by CDO.Message when it sends, so there is nothing left to commit here.
        Public Sub Update()
        End Sub

        Friend Function GetValue(ByVal name As String, ByVal fallback As Object) As Object
            Dim f As Field = Nothing
            If _items.TryGetValue(name, f) AndAlso f.Value IsNot Nothing Then Return f.Value
            Return fallback
        End Function
    End Class
End Namespace
