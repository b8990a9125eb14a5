' Stand-in for DevExpress.Skins and DevExpress.UserSkins: the skin names are listed and registered, nothing is painted differently.
Namespace DevExpress.Skins

    Public Class SkinContainer
        Public ReadOnly Property SkinName As String
        Public Sub New(name As String)
            SkinName = name
        End Sub
        Public Overrides Function ToString() As String
            Return SkinName
        End Function
    End Class

    Public Class SkinContainerCollection
        Inherits Collections.ObjectModel.Collection(Of SkinContainer)
        Public Overloads ReadOnly Property Item(name As String) As SkinContainer
            Get
                For Each s As SkinContainer In Me
                    If String.Equals(s.SkinName, name, StringComparison.OrdinalIgnoreCase) Then Return s
                Next
                Return Nothing
            End Get
        End Property
        Friend Sub AddNames(ParamArray names As String())
            For Each n As String In names
                If Item(n) Is Nothing Then Add(New SkinContainer(n))
            Next
        End Sub
    End Class

    Public Class SkinManager
        Public Shared ReadOnly Property [Default] As New SkinManager
        Friend Shared Property FormSkinsEnabled As Boolean
        Public ReadOnly Property Skins As New SkinContainerCollection
        Public Sub New()
            ' The skins are a fixed list of names, so Item finds only these and those added by
            ' Register, unlike DevExpress, where the list holds the skins of the loaded skin
            ' assemblies.
            Skins.AddNames("Caramel", "Money Twins", "Lilian", "The Asphalt World", "iMaginary", "Black", "Blue")
        End Sub
        Public Shared Sub EnableFormSkins()
            FormSkinsEnabled = True
        End Sub
        Public Shared Sub DisableFormSkins()
            FormSkinsEnabled = False
        End Sub
    End Class

End Namespace

Namespace DevExpress.UserSkins

    Public Class BonusSkins
        Public Shared Sub Register()
            DevExpress.Skins.SkinManager.Default.Skins.AddNames("Coffee", "Liquid Sky", "London Liquid Sky", "Glass Oceans",
                "Stardust", "Xmas 2008 Blue", "Valentine", "McSkin", "Summer 2008", "Pumpkin", "Dark Side", "Springtime",
                "Darkroom", "Foggy", "High Contrast", "Seven", "Sharp")
        End Sub
    End Class

    Public Class OfficeSkins
        Public Shared Sub Register()
            DevExpress.Skins.SkinManager.Default.Skins.AddNames("Office 2007 Blue", "Office 2007 Black", "Office 2007 Silver",
                "Office 2007 Green", "Office 2007 Pink")
        End Sub
    End Class

End Namespace
