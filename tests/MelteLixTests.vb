Imports melteLix

Public Class MelteLixTests

    Private Shared Function Sorted(ByVal compare As ListViewColumnSort.TipoCompare, ByVal ParamArray texts() As String) As String
        Dim lv As New ListView With {.View = View.Details}
        lv.Columns.Add("c")
        For Each t As String In texts
            lv.Items.Add(t)
        Next
        Dim items = lv.Items.Cast(Of ListViewItem)().ToList()
        items.Sort(New Comparison(Of ListViewItem)(Function(a, b) New ListViewColumnSort(0) With {.CompararPor = compare}.Compare(a, b)))
        Return String.Join(",", items.Select(Function(i) i.Text))
    End Function

    <Fact>
    Public Sub ColumnSortOrdersByTheColumnType()
        Assert.Equal("2,10,100", Sorted(ListViewColumnSort.TipoCompare.Numero, "10", "100", "2"))
        Assert.Equal("10,100,2", Sorted(ListViewColumnSort.TipoCompare.Cadena, "10", "100", "2"))
        Assert.Equal("2024-01-05,2024-11-20,2025-02-03", Sorted(ListViewColumnSort.TipoCompare.Fecha, "2025-02-03", "2024-01-05", "2024-11-20"))
    End Sub

    <Fact>
    Public Sub PanelPaintsItsGradient()
        Using p As New dormevanPanel With {.Size = New Size(100, 40), .BackColor = Color.Red, .BackColor2 = Color.Blue,
                                            .GradientMode = LinearGradientMode.Horizontal, .BorderWidth = 0, .Curvature = 0}
            Using bmp As New Bitmap(100, 40)
                p.DrawToBitmap(bmp, New Rectangle(0, 0, 100, 40))
                Dim left = bmp.GetPixel(2, 20), right = bmp.GetPixel(97, 20)
                Assert.True(left.R > left.B, "left end is red")
                Assert.True(right.B > right.R, "right end is blue")
            End Using
        End Using
    End Sub

End Class
