Imports System.Collections.ObjectModel

Namespace Global.dormevan.NavigationBar

    ''' <summary>
    ''' The bands of a NaviBar in the order of their buttons. Adding a band also makes it a child
    ''' control of the bar; every change lays the bar out again.
    ''' </summary>
    Public Class NaviBandCollection
        Inherits Collection(Of NaviBand)

        Private ReadOnly mOwner As NaviBar

        Friend Sub New(ByVal owner As NaviBar)
            mOwner = owner
        End Sub

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As NaviBand)
            If item Is Nothing OrElse Contains(item) Then Exit Sub
            MyBase.InsertItem(index, item)
            mOwner.OnBandsChanged(item)
        End Sub

        Protected Overrides Sub SetItem(ByVal index As Integer, ByVal item As NaviBand)
            MyBase.SetItem(index, item)
            mOwner.OnBandsChanged(item)
        End Sub

        Protected Overrides Sub RemoveItem(ByVal index As Integer)
            MyBase.RemoveItem(index)
            mOwner.OnBandsChanged(Nothing)
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            mOwner.OnBandsChanged(Nothing)
        End Sub

    End Class

End Namespace
