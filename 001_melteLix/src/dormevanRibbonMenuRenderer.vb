Imports System.Drawing.Drawing2D

''' <summary>
''' Renderer of dormevanRibbonMenu. The menu paints its own rounded background and border, so the
''' renderer paints neither, nor the image margin; a selected item gets a rounded amber
''' highlight and separators are a thin grey line.
''' </summary>
Public Class dormevanRibbonMenuRenderer
    Inherits ToolStripProfessionalRenderer

    Protected Overrides Sub OnRenderToolStripBackground(ByVal e As ToolStripRenderEventArgs)
    End Sub

    Protected Overrides Sub OnRenderToolStripBorder(ByVal e As ToolStripRenderEventArgs)
    End Sub

    Protected Overrides Sub OnRenderImageMargin(ByVal e As ToolStripRenderEventArgs)
    End Sub

    Protected Overrides Sub OnRenderMenuItemBackground(ByVal e As ToolStripItemRenderEventArgs)
        If Not e.Item.Selected OrElse Not e.Item.Enabled Then Return
        Dim r As New Rectangle(2, 0, e.Item.Width - 5, e.Item.Height - 1)
        Using pa As New GraphicsPath
            Dim d As Integer = 4
            pa.AddArc(r.X, r.Y, d, d, 180, 90)
            pa.AddArc(r.Right - d, r.Y, d, d, 270, 90)
            pa.AddArc(r.Right - d, r.Bottom - d, d, d, 0, 90)
            pa.AddArc(r.X, r.Bottom - d, d, d, 90, 90)
            pa.CloseFigure()
            e.Graphics.SmoothingMode = SmoothingMode.HighQuality
            Using b As New LinearGradientBrush(r, Color.FromArgb(255, 252, 240), Color.FromArgb(255, 231, 162), Drawing2D.LinearGradientMode.Vertical), _
                  p As New Pen(Color.FromArgb(194, 169, 120))
                e.Graphics.FillPath(b, pa)
                e.Graphics.DrawPath(p, pa)
            End Using
        End Using
    End Sub

    Protected Overrides Sub OnRenderSeparator(ByVal e As ToolStripSeparatorRenderEventArgs)
        Dim y As Integer = e.Item.Height \ 2
        Using p As New Pen(Color.FromArgb(197, 197, 197))
            e.Graphics.DrawLine(p, 4, y, e.Item.Width - 4, y)
        End Using
    End Sub

End Class
