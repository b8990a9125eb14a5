' Shared base of the stand-ins' typed lists (no DevExpress class): AddRange, and hooks run as items come, go or the list changes.
Namespace DevExpress.Utils

    Public Class OwnedCollection(Of T)
        Inherits Collections.ObjectModel.Collection(Of T)
        Friend Attach, Detach As Action(Of T), Changed As Action
        Public Overridable Sub AddRange(items As IEnumerable)
            For Each it In items
                Add(CType(it, T))
            Next
        End Sub
        Protected Overrides Sub InsertItem(index As Integer, item As T)
            Attach?.Invoke(item)
            MyBase.InsertItem(index, item)
            Changed?.Invoke()
        End Sub
        Protected Overrides Sub SetItem(index As Integer, item As T)
            Attach?.Invoke(item)
            MyBase.SetItem(index, item)
            Changed?.Invoke()
        End Sub
        Protected Overrides Sub RemoveItem(index As Integer)
            Dim item = Me(index)
            MyBase.RemoveItem(index)
            Detach?.Invoke(item)
            Changed?.Invoke()
        End Sub
        Protected Overrides Sub ClearItems()
            If Detach IsNot Nothing Then
                For Each it In Me
                    Detach(it)
                Next
            End If
            MyBase.ClearItems()
            Changed?.Invoke()
        End Sub
    End Class

End Namespace
