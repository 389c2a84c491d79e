' Wraps one System.Drawing Pen so its color, dash style and width can be edited as an expandable
' group in a property grid. Each property reads and writes the wrapped pen directly. The hidden
' Pen property hands out that same object for drawing, so any edit shows on the next draw.
Option Compare Text
Imports System.Drawing
Imports System.Drawing.Drawing2D

<ComponentModel.TypeConverter(GetType(System.ComponentModel.ExpandableObjectConverter))> _
Public Class ChartPen

    ''' <summary>
    ''' Starts as a black pen with the Pen defaults of width 1 and a solid dash.
    ''' </summary>
    Private m_pen As New Pen(Color.Black)

    Public Property Color() As Color
        Get
            Return m_pen.Color
        End Get
        Set(ByVal Value As Color)
            m_pen.Color = Value
        End Set
    End Property

    Public Property DashStyle() As DashStyle
        Get
            Return m_pen.DashStyle
        End Get
        Set(ByVal Value As DashStyle)
            m_pen.DashStyle = Value
        End Set
    End Property

    Public Property Width() As Single
        Get
            Return m_pen.Width
        End Get
        Set(ByVal Value As Single)
            m_pen.Width = Value
        End Set
    End Property

    ''' <summary>
    ''' Hidden from both the property grid and the code editor, so only code that draws uses the
    ''' wrapped pen.
    ''' </summary>
    <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never), _
     System.ComponentModel.Browsable(False)> _
    Public ReadOnly Property Pen() As Pen
        Get
            Return m_pen
        End Get
    End Property
End Class
