''' <summary>
''' Outlook-style bar that owns dormevanOutlookBarButton items. It keeps the selected button, which
''' a button sets through its Selected property, and repaints when the selection changes.
''' </summary>
Public Class dormevanOutlookBar
    Inherits Control

    Friend _SelectedButton As dormevanOutlookBarButton

    ''' <summary>
    ''' Called by a button after it changed its Selected state; _SelectedButton already holds the
    ''' new selection (Nothing when the button was deselected).
    ''' </summary>
    Friend Sub SetSelectionChanged(ByVal button As dormevanOutlookBarButton)
        Invalidate()
    End Sub

End Class
