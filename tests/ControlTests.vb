Imports System.Reflection
Imports melteLix
Imports dormevan.Library.modFunction

''' <summary>melteLix controls doing their work where the program uses them.</summary>
Public Class ControlTests

    Private Shared Function Popups() As Integer
        Return Application.OpenForms.Cast(Of Form)().Count(Function(f) f.GetType().Name = "frmNotify")
    End Function

    <Fact>
    Public Sub MessagePopupShowsAndClosesAfterItsTime()
        Dim before = Popups()
        ShowMessage("Aviso", "Datos guardados", 1)
        Pump(200)
        Assert.Equal(before + 1, Popups())
        Pump(2500)
        Assert.Equal(before, Popups())
    End Sub

    <Fact>
    Public Sub MultiColumnComboGivesTheSecondColumnOfTheChosenRow()
        Using f As New Form, combo As New dormevanMCComboBox With {.ColumnNum = 2, .ColumnWidth = "121;0"}
            f.Controls.Add(combo)
            f.Show()
            LoadSexs(combo)
            combo.SelectedIndex = 2
            Assert.Equal("Mujer", combo.Text)
            Assert.Equal("2", CObj(combo.SelectedItem).col2)
        End Using
    End Sub

    <Fact>
    Public Sub SpinnerStaysWithinItsRange()
        Dim spinner As New dormevanSpinner With {.Minimum = 1, .Maximum = 3, .Increment = 1}
        Dim changes = 0
        AddHandler spinner.ValueChanged, Sub() changes += 1
        spinner.Value = 2
        spinner.Value = 9
        Assert.Equal(3, spinner.Value)
        spinner.Value = -4
        Assert.Equal(1, spinner.Value)
        Assert.True(changes >= 2)
    End Sub

    <Fact>
    Public Sub RichTextBoldButtonBoldsTheSelectionOnly()
        Using f As New Form, edit As New dormevanRichTextBoxEdit With {.ShowBold = True, .Dock = DockStyle.Fill}
            f.Controls.Add(edit)
            f.Show()
            edit.RichTextBox.Text = "hola mundo"
            edit.RichTextBox.Select(0, 4)
            Dim bold = edit.Toolbar.Buttons.Cast(Of ToolBarButton)().First(Function(b) b.Visible AndAlso CStr(b.ToolTipText).ToLower().Contains("negrita"))
            edit.Toolbar.GetType().GetMethod("OnButtonClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(edit.Toolbar, {New ToolBarButtonClickEventArgs(bold)})
            Assert.True(edit.RichTextBox.SelectionFont.Bold)
            edit.RichTextBox.Select(6, 4)
            Assert.False(edit.RichTextBox.SelectionFont.Bold)
        End Using
    End Sub

    <Fact>
    Public Sub ListViewReportsTheSubItemUnderTheMouse()
        Using f As New Form With {.Size = New Size(400, 200)}, lv As New dormevanListView With {.View = View.Details, .Dock = DockStyle.Fill}
            lv.Columns.Add("a", 100) : lv.Columns.Add("b", 100) : lv.Columns.Add("c", 100)
            lv.Items.Add("1").SubItems.AddRange({"2", "3"})
            f.Controls.Add(lv)
            f.Show()
            Pump(100)
            Dim hit As ListViewItem.ListViewSubItem = Nothing
            AddHandler lv.SubItemMouseMove, Sub(s, item) hit = item
            Dim cell = lv.Items(0).SubItems(1).Bounds
            lv.GetType().GetMethod("OnMouseMove", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(lv, {New MouseEventArgs(MouseButtons.None, 0, cell.X + 5, cell.Y + 2, 0)})
            Assert.Equal("2", hit.Text)
        End Using
    End Sub

End Class
