''' <summary>
''' Holds dormevanTabForm entries for a dormevanMdiManager parent and gives typed access, lookup by
''' FormId, a summed width and bulk resets. FindTab relies on GetTabIndex, which scans in list
''' order, so when FormId values repeat the first entry wins. Clear disposes each tab's owner form
''' before emptying the list, while Remove only takes the entry out.
''' </summary>
Public Class dormevanTabFormCollection
    Inherits CollectionBase

    Dim m_Parent As dormevanMdiManager = Nothing

    Public Sub New(ByVal parent As dormevanMdiManager)
        m_Parent = parent
    End Sub

    Public Property Parent() As dormevanMdiManager
        Get
            Return m_Parent
        End Get
        Set(ByVal Value As dormevanMdiManager)
            m_Parent = Value
        End Set
    End Property

    Default Public ReadOnly Property Item(ByVal index As Integer) As dormevanTabForm
        Get
            Return CType(List(index), dormevanTabForm)
        End Get
    End Property

    Public ReadOnly Property Width() As Integer
        Get
            Dim totalWidth As Integer = 0
            Dim i As Integer
            Dim tab As dormevanTabForm
            ' Sums every tab's Width, so an empty collection gives 0 and tabs of 80 and 120 give
            ' 200.
            For i = 0 To List.Count - 1
                tab = CType(List.Item(i), dormevanTabForm)
                totalWidth += tab.Width
            Next
            Return totalWidth
        End Get
    End Property

    Public Function FindTab(ByVal formId As Integer) As dormevanTabForm
        Dim tab As dormevanTabForm = Nothing
        Dim iIndex As Integer
        iIndex = GetTabIndex(formId)
        ' GetTabIndex returns -1 when no tab matches, and FindTab then returns Nothing.
        If iIndex > -1 AndAlso iIndex < List.Count Then
            tab = Item(iIndex)
        End If
        Return tab
    End Function

    Public Function GetTabIndex(ByVal formId As Integer) As Integer
        Dim index As Integer = -1
        Dim i As Integer
        For i = 0 To Count - 1
            If Item(i).FormId = formId Then
                index = i
                Exit For
            End If
        Next
        Return index
    End Function

    Public Sub ResetActiveTabForms()
        Dim tab As dormevanTabForm
        For Each tab In List
            tab.IsActive = False
        Next
    End Sub

    Public Sub Add(ByVal tab As dormevanTabForm)
        List.Add(tab)
    End Sub
    Public Sub Remove(ByVal tab As dormevanTabForm)
        List.Remove(tab)
    End Sub

    Public Sub Clear()
        Dim tab As dormevanTabForm
        For Each tab In List
            ' Tabs with no owner form are skipped, and the list is emptied only after every owner
            ' form has been disposed.
            If Not tab.OwnerForm Is Nothing Then
                tab.OwnerForm.Dispose()
            End If
        Next
        List.Clear()
    End Sub

End Class
