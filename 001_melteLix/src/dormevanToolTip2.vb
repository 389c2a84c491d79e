''' <summary>
''' Provides extender properties through IExtenderProvider, where CanExtend accepts only Windows
''' Forms MenuItem and ContextMenu instances; the attributes suppress two code-analysis design
''' warnings, CA1010 and CA1001.
''' </summary>
<System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Design", "CA1010:CollectionsShouldImplementGenericInterface"), _
System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Design", "CA1001")> _
Public Class dormevanToolTip2 : Inherits System.ComponentModel.Component : Implements System.ComponentModel.IExtenderProvider
    ''' <summary>
    ''' The Windows Forms designer calls this for each object to decide whether this provider's
    ''' extended properties apply to it.
    ''' </summary>
    Public Function CanExtend(ByVal extendee As Object) As Boolean Implements System.ComponentModel.IExtenderProvider.CanExtend
        ' Only MenuItem and ContextMenu objects are extended; every other object, including
        ' Nothing, gets False.
        If TypeOf extendee Is System.Windows.Forms.MenuItem OrElse TypeOf extendee Is System.Windows.Forms.ContextMenu Then Return True
        Return False
    End Function
    Private Sub InitializeComponent()
    End Sub
End Class
