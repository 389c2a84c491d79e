' Shows a fixed 290-pixel square panel of colour swatches from pallet_colors and tracks one chosen
' index. Painting and mouse hit-testing both place a swatch from its one-based _x and _y the same
' way, so the two loops must stay in step. A click or a write to selectedNumber changes the
' selection and invalidates the panel, but only clicks raise selectedChanged.
Option Compare Text
Public Class dormevanPallet
    Inherits System.Windows.Forms.Panel
    Dim g As Graphics
    Dim selected As Integer
    Dim pen As Pen
    Dim pen2 As Pen

    ''' <summary>
    ''' Shared, so a handler hears clicks on every instance and must read selectedNumber from the
    ''' panel it cares about.
    ''' </summary>
    Public Shared Event selectedChanged()
    Public Sub New()
        MyBase.New()
        Me.Width = 290
        Me.Height = 290
        pallet_colors_load()
        g = Me.CreateGraphics
        Me.Refresh()
    End Sub
    Protected Overrides Sub OnResize(ByVal e As System.EventArgs)
        Me.Width = 290
        Me.Height = 290
        MyBase.OnResize(e)
    End Sub


    Private Sub pallet_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim i As Integer
        ' Indices 1 to 216 each draw a 20 by 12 swatch on a 24 by 16 grid; _x = 3 and _y = 2 put
        ' its top-left at 50, 18.
        For i = 1 To 12 * 18
            Using br As New SolidBrush(pallet_colors(i).Color)
                g.FillRectangle(br, (pallet_colors(i)._x - 1) * 24 + 2, (pallet_colors(i)._y - 1) * 16 + 2, 20, 12)
            End Using
            If i = selected Then
                pen = New Pen(Color.Black, 2)
                pen2 = New Pen(Color.White, 1)
            Else
                pen = New Pen(Color.Gray, 1)
                pen2 = New Pen(Color.Gray, 1)
            End If
            g.DrawRectangle(pen, (pallet_colors(i)._x - 1) * 24 + 2, (pallet_colors(i)._y - 1) * 16 + 2, 20, 12)
            g.DrawRectangle(pen2, (pallet_colors(i)._x - 1) * 24 + 2, (pallet_colors(i)._y - 1) * 16 + 2, 19, 11)
            pen.Dispose()
            pen2.Dispose()
        Next
    End Sub
    Private Sub pallet_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        Dim i As Integer
        For i = 1 To 12 * 18
            ' The hit box is 20 wide but 16 tall, so a click in the gap below a swatch still
            ' selects it.
            If (pallet_colors(i)._x - 1) * 24 + 2 <= e.X And (pallet_colors(i)._x - 1) * 24 + 2 + 20 >= e.X And (pallet_colors(i)._y - 1) * 16 + 2 <= e.Y And (pallet_colors(i)._y - 1) * 16 + 2 + 16 >= e.Y Then
                selected = i
                Me.Invalidate()
                RaiseEvent selectedChanged()
            End If
        Next
    End Sub
    Public ReadOnly Property selectedName() As String
        Get
            Return pallet_colors(selected)._name
        End Get
    End Property
    Public Property selectedNumber() As Integer
        Get
            Return selected
        End Get
        Set(ByVal value As Integer)
            selected = value
            Me.Invalidate()
        End Set
    End Property
End Class
