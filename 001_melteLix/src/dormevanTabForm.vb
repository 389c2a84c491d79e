Imports System.Drawing.Drawing2D

''' <summary>
''' One tab of a dormevanMdiManager: it stands for a hosted dormevanBaseForm, is as wide as the
''' form's caption in the manager's Font plus padding, and paints itself at Location in the tab
''' strip. The active tab is filled with BackColor (a gradient from white when asked) and reaches
''' down to the line break; the others are filled with the frame colour.
''' </summary>
Public Class dormevanTabForm

    Const TEXT_PADDING As Integer = 8

    Private m_Form As dormevanBaseForm
    Private m_FormId As Integer
    Private m_FormName As String
    Private m_IsActive As Boolean
    Private m_Parent As dormevanMdiManager
    Private m_Location As Point = Point.Empty
    Private m_BackColor As Color

    Public Sub New(ByVal form As dormevanBaseForm, ByVal formId As Integer, ByVal active As Boolean, ByVal parent As dormevanMdiManager, ByVal formName As String)
        m_Form = form
        m_FormId = formId
        m_IsActive = active
        m_Parent = parent
        m_FormName = formName
        m_BackColor = parent.TabColor
    End Sub

    Public ReadOnly Property Form() As dormevanBaseForm
        Get
            Return m_Form
        End Get
    End Property

    Public ReadOnly Property OwnerForm() As dormevanBaseForm
        Get
            Return m_Form
        End Get
    End Property

    Public ReadOnly Property FormId() As Integer
        Get
            Return m_FormId
        End Get
    End Property

    Public ReadOnly Property FormName() As String
        Get
            Return m_FormName
        End Get
    End Property

    Public Property IsActive() As Boolean
        Get
            Return m_IsActive
        End Get
        Set(ByVal Value As Boolean)
            m_IsActive = Value
        End Set
    End Property

    Public Property Location() As Point
        Get
            Return m_Location
        End Get
        Set(ByVal Value As Point)
            m_Location = Value
        End Set
    End Property

    Public Property BackColor() As Color
        Get
            Return m_BackColor
        End Get
        Set(ByVal Value As Color)
            m_BackColor = Value
        End Set
    End Property

    ''' <summary>
    ''' Caption width in the manager's Font plus padding on both sides; it follows the form's
    ''' current Text.
    ''' </summary>
    Public ReadOnly Property Width() As Integer
        Get
            Return TextRenderer.MeasureText(m_Form.Text, m_Parent.Font).Width + 2 * TEXT_PADDING
        End Get
    End Property

    ''' <summary>
    ''' The tab runs from Location down to the line break under the strip.
    ''' </summary>
    Private ReadOnly Property Bounds() As Rectangle
        Get
            Return New Rectangle(m_Location, New Size(Width, m_Parent.TabHeight - m_Location.Y))
        End Get
    End Property

    Public Function HitTest(ByVal pt As Point) As Boolean
        Return Bounds.Contains(pt)
    End Function

    ''' <summary>
    ''' Marks the tab active and brings its form to the front of the manager's Content.
    ''' </summary>
    Public Sub SetFormActive()
        m_IsActive = True
        m_Form.BringToFront()
        m_Form.Focus()
    End Sub

    Public Sub Draws(ByVal g As Graphics, ByVal useColorGradient As Boolean)
        Dim r As Rectangle = Bounds
        If r.Width <= 0 OrElse r.Height <= 0 Then Return
        Dim fill As Brush
        If Not m_IsActive Then
            fill = New SolidBrush(m_Parent.FrameBackColor)
        ElseIf useColorGradient Then
            fill = New LinearGradientBrush(r, Color.White, m_BackColor, Drawing2D.LinearGradientMode.Vertical)
        Else
            fill = New SolidBrush(m_BackColor)
        End If
        g.FillRectangle(fill, r)
        fill.Dispose()

        ' Left, top and right edges; the active tab stays open at the bottom onto the line break.
        Using p As New Pen(m_Parent.TabBorderColor)
            g.DrawLine(p, r.Left, r.Bottom, r.Left, r.Top)
            g.DrawLine(p, r.Left, r.Top, r.Right - 1, r.Top)
            g.DrawLine(p, r.Right - 1, r.Top, r.Right - 1, r.Bottom)
            If Not m_IsActive Then g.DrawLine(p, r.Left, r.Bottom - 1, r.Right - 1, r.Bottom - 1)
        End Using

        Dim textColor As Color = If(m_IsActive, SystemColors.ControlText, SystemColors.GrayText)
        TextRenderer.DrawText(g, m_Form.Text, m_Parent.Font, r, textColor, TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter Or TextFormatFlags.SingleLine)
    End Sub

End Class
