' Placeholder for dx-bars' BarStaticItem (base of PrintPreviewStaticItem); the lead deletes this file at merge.
Namespace DevExpress.XtraBars
    Public Class BarStaticItem
        Inherits System.ComponentModel.Component
        Public Property Caption As String
    End Class
End Namespace
