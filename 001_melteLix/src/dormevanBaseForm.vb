Imports System.ComponentModel

''' <summary>
''' Form hosted as a tab child by dormevanMdiManager. AllowDuplicate tells the manager whether a
''' second form of the same Name may be opened; when False the open one is brought forward.
''' </summary>
Public Class dormevanBaseForm
    Inherits Form

    Private _AllowDuplicate As Boolean = False

    <Category("Behavior"), Description("Allows more than one open form with this Name in a dormevanMdiManager."), DefaultValue(False)> _
    Public Property AllowDuplicate() As Boolean
        Get
            Return _AllowDuplicate
        End Get
        Set(ByVal value As Boolean)
            _AllowDuplicate = value
        End Set
    End Property

End Class
