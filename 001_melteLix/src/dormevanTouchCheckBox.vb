' A check box made of a check control, ooCheck, and a label, lblInfo. Each property keeps its own
' value and copies it to one of the two children. Checked has no field and reads and writes
' ooCheck.Active directly. CheckedChanged is raised when the label is clicked and when ooCheck
' reports ActiveChanged.
<System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Design", "CA1010:CollectionsShouldImplementGenericInterface", MessageId:="System.Collections.CollectionBase"), _
 System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Design", "CA1010:CollectionsShouldImplementGenericInterface", MessageId:="System.Collections.DictionaryBase"), _
 System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Design", "CA1001")> _
Partial Public Class dormevanTouchCheckBox

    Private _CheckAlign As ContentAlignment = ContentAlignment.MiddleLeft
    Private _Text As String
    Private _TextAlign As ContentAlignment = ContentAlignment.BottomLeft
    Dim cTextColor As Color = Color.RoyalBlue
    Dim cFont As Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, _
                                                System.Drawing.GraphicsUnit.Point, CType(0, Byte))

    Public Property Checked() As Boolean
        Get
            ' The checked state lives only in ooCheck, so this always matches what the child
            ' control shows.
            Return ooCheck.Active
        End Get
        Set(ByVal Value As Boolean)
            ooCheck.Active = Value
        End Set
    End Property

    Public Property CheckAlign() As ContentAlignment
        Get
            Return _CheckAlign
        End Get
        Set(ByVal value As ContentAlignment)
            ' Left alignments dock the check on the left and right alignments dock it on the
            ' right. Any other value still gets stored but falls back to the left layout. For
            ' example, MiddleCenter is stored as MiddleCenter while the check docks left.
            Select Case value
                Case ContentAlignment.BottomLeft, ContentAlignment.MiddleLeft, ContentAlignment.TopLeft
                    _CheckAlign = value
                    ooCheck.Dock = DockStyle.Left
                    ooCheck.paCheck.CurveMode = CornerCurveMode.TopLeft_TopRight_BottomLeft
                Case ContentAlignment.BottomRight, ContentAlignment.MiddleRight, ContentAlignment.TopRight
                    _CheckAlign = value
                    ooCheck.Dock = DockStyle.Right
                    ooCheck.paCheck.CurveMode = CornerCurveMode.BottomRight_TopLeft_TopRight
                Case Else
                    _CheckAlign = value
                    ooCheck.Dock = DockStyle.Left
                    ooCheck.paCheck.CurveMode = CornerCurveMode.TopLeft_TopRight_BottomLeft
            End Select
        End Set
    End Property

    Public Property Texto() As String
        Get
            Return _Text
        End Get
        Set(ByVal Value As String)
            ' Both the field and the label are updated, so reading Texto gives back exactly what
            ' the label was last given.
            _Text = Value
            lblInfo.Text = Value
        End Set
    End Property
    ''' <summary>
    ''' Reading and writing are routed through Texto, so the value comes from _Text and not from the
    ''' base control's text.
    ''' </summary>
    Public Overloads Overrides Property Text() As String
        Get
            Return Me.Texto()
        End Get
        Set(ByVal Value As String)
            Me.Texto = Value
        End Set
    End Property


    Public Property TextAlign() As ContentAlignment
        Get
            Return _TextAlign
        End Get
        Set(ByVal value As ContentAlignment)
            _TextAlign = value
            lblInfo.TextAlign = value
        End Set
    End Property

    Public Overloads Overrides Property ForeColor() As Color
        Get
            ' This returns the class's own field rather than the base value, and the setter
            ' applies the colour only to lblInfo.
            Return cTextColor
        End Get
        Set(ByVal value As Color)
            cTextColor = value
            lblInfo.ForeColor = value
        End Set
    End Property
    Public Overloads Overrides Property Font() As Font
        Get
            Return cFont
        End Get
        Set(ByVal value As Font)
            cFont = value
            lblInfo.Font = value
        End Set
    End Property

    Public Event CheckedChanged(ByVal sender As Object, ByVal e As EventArgs)

    Private Sub lblInfo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblInfo.Click
        ' This flips the current state, so each click on the label toggles the check.
        If Me.Checked Then Me.Checked = False Else Me.Checked = True
        ' Handlers receive the label as sender and the click's EventArgs.
        RaiseEvent CheckedChanged(sender, e)
    End Sub

    Private Sub ooCheck_ActiveChanged(ByVal Active As Boolean) Handles ooCheck.ActiveChanged
        ' Both sender and args are Nothing here, so handlers must not dereference them.
        RaiseEvent CheckedChanged(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Every property setter touches lblInfo or ooCheck, so InitializeComponent must run before any
    ''' of them is used.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

End Class
