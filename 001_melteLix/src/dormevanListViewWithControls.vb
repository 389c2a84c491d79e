Imports System.ComponentModel

''' <summary>
''' dormevanListView whose items are activated (ItemActivate) by a double click when
''' DoubleClickActivation is True, or by a single click when it is False.
''' </summary>
Public Class dormevanListViewWithControls
    Inherits dormevanListView

    <Category("Behavior"), DefaultValue(True), Description("Items are activated by a double click (True) or by a single click (False).")> _
    Public Property DoubleClickActivation() As Boolean
        Get
            Return Activation <> ItemActivation.OneClick
        End Get
        Set(ByVal value As Boolean)
            Activation = If(value, ItemActivation.Standard, ItemActivation.OneClick)
        End Set
    End Property

End Class
