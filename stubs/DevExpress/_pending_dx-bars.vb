' Placeholders for types that other parts of the DevExpress stand-in provide (dx-editors); dropped at merge.
Namespace DevExpress.XtraEditors
    Public Class XtraForm
        Inherits Form
    End Class
End Namespace

Namespace DevExpress.XtraEditors.Repository
    Public Class RepositoryItem
        Inherits System.ComponentModel.Component
        Public ReadOnly Property Appearance As New DevExpress.Utils.AppearanceObject()
    End Class
    Public Class RepositoryItemProgressBar
        Inherits RepositoryItem
        Public Property Minimum As Integer
        Public Property Maximum As Integer = 100
    End Class
    Public Class RepositoryItemDateEdit
        Inherits RepositoryItem
    End Class
End Namespace

Namespace DevExpress.Utils
    Public Class AppearanceObject
        Public Property BackColor As Color
    End Class
    Public Class SuperToolTip
    End Class
End Namespace
