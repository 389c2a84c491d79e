Imports System.ComponentModel

''' <summary>
''' Gives every MenuItem of a form an ImageIndex (-1: no image) and draws the owner-drawn ones in
''' the Office style of the dormevanOfficeMenus that shares its container (the form's components),
''' with the image of that index from its ImageList. Without one, the items are drawn in that style
''' with no images.
''' </summary>
<ProvideProperty("ImageIndex", GetType(MenuItem))> _
Public Class dormevanMenuProvider
    Inherits Component
    Implements IExtenderProvider

    Private ReadOnly mImageIndexes As New Dictionary(Of MenuItem, Integer)
    Private mPlainMenus As dormevanOfficeMenus

    Public Sub New(ByVal container As IContainer)
        MyBase.New()
        If container IsNot Nothing Then container.Add(Me)
    End Sub

    Public Function CanExtend(ByVal extendee As Object) As Boolean Implements IExtenderProvider.CanExtend
        Return TypeOf extendee Is MenuItem
    End Function

    <DefaultValue(-1)> _
    Public Function GetImageIndex(ByVal item As MenuItem) As Integer
        Dim intIndex As Integer
        If mImageIndexes.TryGetValue(item, intIndex) Then Return intIndex
        Return -1
    End Function

    Public Sub SetImageIndex(ByVal item As MenuItem, ByVal value As Integer)
        If Not mImageIndexes.ContainsKey(item) Then
            AddHandler item.MeasureItem, AddressOf Item_MeasureItem
            AddHandler item.DrawItem, AddressOf Item_DrawItem
        End If
        mImageIndexes(item) = value
    End Sub

    Private Function Menus() As dormevanOfficeMenus
        If Container IsNot Nothing Then
            For Each comp As IComponent In Container.Components
                If TypeOf comp Is dormevanOfficeMenus Then Return CType(comp, dormevanOfficeMenus)
            Next
        End If
        If mPlainMenus Is Nothing Then mPlainMenus = New dormevanOfficeMenus(Nothing)
        Return mPlainMenus
    End Function

    Private Sub Item_MeasureItem(ByVal sender As Object, ByVal e As MeasureItemEventArgs)
        Menus().MeasureItem(CType(sender, MenuItem), e)
    End Sub

    Private Sub Item_DrawItem(ByVal sender As Object, ByVal e As DrawItemEventArgs)
        Dim item As MenuItem = CType(sender, MenuItem)
        Menus().DrawItem(item, e, GetImageIndex(item))
    End Sub

End Class
