Imports System.ComponentModel

''' <summary>
''' Office-style look of owner-drawn menus: the items of a drop-down on the menu colour with a
''' shaded column at their left holding their image from ImageList, the highlighted item framed in
''' the highlight colour, separators as a line. dormevanMenuProvider hands it the items of its form
''' with their image indexes.
''' </summary>
Public Class dormevanOfficeMenus
    Inherits Component

    Private Const IMAGE_COLUMN As Integer = 24

    Private mImageList As ImageList

    Public Sub New(ByVal container As IContainer)
        MyBase.New()
        If container IsNot Nothing Then container.Add(Me)
    End Sub

    <Category("Appearance"), Description("Images of the menu items, chosen by each item's ImageIndex.")> _
    Public Property ImageList() As ImageList
        Get
            Return mImageList
        End Get
        Set(ByVal value As ImageList)
            mImageList = value
        End Set
    End Property

    Private Shared Function IsSeparator(ByVal item As MenuItem) As Boolean
        Return item.Text = "-"
    End Function

    Private Shared Function IsTopLevel(ByVal item As MenuItem) As Boolean
        Return TypeOf item.Parent Is MainMenu
    End Function

    Friend Sub MeasureItem(ByVal item As MenuItem, ByVal e As MeasureItemEventArgs)
        If IsSeparator(item) Then
            e.ItemHeight = 5
            e.ItemWidth = IMAGE_COLUMN
            Exit Sub
        End If
        Dim sz As Size = TextRenderer.MeasureText(item.Text, SystemInformation.MenuFont)
        If IsTopLevel(item) Then
            e.ItemHeight = SystemInformation.MenuHeight
            e.ItemWidth = sz.Width + 8
        Else
            e.ItemHeight = Math.Max(22, sz.Height + 6)
            e.ItemWidth = IMAGE_COLUMN + 8 + sz.Width + 24
        End If
    End Sub

    Friend Sub DrawItem(ByVal item As MenuItem, ByVal e As DrawItemEventArgs, ByVal intImageIndex As Integer)
        Dim g As Graphics = e.Graphics
        Dim rct As Rectangle = e.Bounds
        If rct.Width <= 0 OrElse rct.Height <= 0 Then Exit Sub ' hidden items come with an empty rectangle
        Dim blnSelected As Boolean = (e.State And (DrawItemState.Selected Or DrawItemState.HotLight)) <> 0
        Dim blnEnabled As Boolean = item.Enabled AndAlso (e.State And (DrawItemState.Disabled Or DrawItemState.Grayed)) = 0
        Dim clrText As Color = If(blnEnabled, SystemColors.MenuText, SystemColors.GrayText)

        If IsTopLevel(item) Then
            g.FillRectangle(SystemBrushes.MenuBar, rct)
            If blnSelected AndAlso blnEnabled Then DrawHighlight(g, rct)
            TextRenderer.DrawText(g, item.Text, e.Font, rct, clrText, TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter Or TextFormatFlags.SingleLine)
            Exit Sub
        End If

        g.FillRectangle(SystemBrushes.Menu, rct)
        Dim rctColumn As New Rectangle(rct.Left, rct.Top, IMAGE_COLUMN, rct.Height)
        Using br As New Drawing2D.LinearGradientBrush(rctColumn, SystemColors.ControlLightLight, SystemColors.Control, Drawing2D.LinearGradientMode.Horizontal)
            g.FillRectangle(br, rctColumn)
        End Using
        If IsSeparator(item) Then
            Dim y As Integer = rct.Top + rct.Height \ 2
            g.DrawLine(SystemPens.ControlDark, rct.Left + IMAGE_COLUMN + 4, y, rct.Right - 2, y)
            Exit Sub
        End If
        If blnSelected AndAlso blnEnabled Then DrawHighlight(g, rct)

        If mImageList IsNot Nothing AndAlso intImageIndex >= 0 AndAlso intImageIndex < mImageList.Images.Count Then
            Dim img As Image = mImageList.Images(intImageIndex)
            Dim pt As New Point(rct.Left + (IMAGE_COLUMN - img.Width) \ 2, rct.Top + (rct.Height - img.Height) \ 2)
            If blnEnabled Then
                g.DrawImage(img, pt.X, pt.Y, img.Width, img.Height)
            Else
                ControlPaint.DrawImageDisabled(g, img, pt.X, pt.Y, SystemColors.Menu)
            End If
        End If
        Dim rctText As New Rectangle(rct.Left + IMAGE_COLUMN + 6, rct.Top, rct.Width - IMAGE_COLUMN - 6, rct.Height)
        TextRenderer.DrawText(g, item.Text, e.Font, rctText, clrText, TextFormatFlags.Left Or TextFormatFlags.VerticalCenter Or TextFormatFlags.SingleLine)
        If item.IsParent Then
            Using br As New SolidBrush(clrText)
                DrawArrow(g, br, New Point(rct.Right - 10, rct.Top + rct.Height \ 2), ArrowDirection.Right, 4)
            End Using
        End If
    End Sub

    Private Shared Sub DrawHighlight(ByVal g As Graphics, ByVal rct As Rectangle)
        Dim rctFrame As New Rectangle(rct.Left + 1, rct.Top + 1, rct.Width - 3, rct.Height - 3)
        Using br As New SolidBrush(Color.FromArgb(60, SystemColors.Highlight))
            g.FillRectangle(br, rctFrame)
        End Using
        Using pen As New Pen(SystemColors.Highlight)
            g.DrawRectangle(pen, rctFrame)
        End Using
    End Sub

End Class
