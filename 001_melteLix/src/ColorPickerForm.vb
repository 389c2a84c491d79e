' A color picker dialog whose Preview panel holds the current color, from which the HTML and RGB
' labels are derived. Moving any of the red, green or blue trackbars rebuilds Preview from all
' three and refreshes the text boxes and labels. Picking in Pallet sets Preview from the pallet's
' HTML name. Selecting TabPage3 pulls the trackbars back to Preview. OK copies Preview into
' selectedColor and returns DialogResult.OK.
Option Compare Text
REM File : ColorPickerForm.vb
REM Class : melteLix.ColorPickerForm
REM Module: dormevan Controls (melteLix.dll)
REM Use   : part of the color picker dialog
REM Work  : A custom form containing a custom control (dormevanPallet) to pick a color

Option Explicit On
Option Strict On

Imports System
Imports System.Drawing
Imports System.ComponentModel
Imports System.Windows.Forms

Public Class ColorPickerForm
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' While False, the trackbar handlers return at once, so mix can move the three trackbars
    ''' without each move rebuilding Preview from half-updated values.
    ''' </summary>
    Private _Update As Boolean = True

    Private Sub colorForm_Load( _
ByVal sender As System.Object, _
ByVal e As System.EventArgs) _
Handles MyBase.Load

        Preview.BackColor = startColor
        names()

    End Sub
    Private Sub btnCancel_Click( _
ByVal sender As System.Object, _
ByVal e As System.EventArgs) _
Handles btnCancel.Click

        Me.Close()

    End Sub
    Private Sub btnOK_Click( _
ByVal sender As System.Object, _
ByVal e As System.EventArgs) _
Handles btnOK.Click

        ' Only OK copies Preview into selectedColor; Cancel closes without touching it.
        selectedColor = Preview.BackColor
        Me.DialogResult = DialogResult.OK
        Me.Close()

    End Sub
    Public Sub names()

        ' For a color from FromArgb(255, 128, 0) the labels read "#FF8000" and "255, 128, 0".
        lblHtmlName.Text = ColorTranslator.ToHtml(Preview.BackColor)
        lblRgbName.Text = Preview.BackColor.R.ToString & ", " & _
            Preview.BackColor.G.ToString & ", " & _
            Preview.BackColor.B.ToString

    End Sub
    Public Sub mix()

        _Update = False
        trbRed.Value = Preview.BackColor.R
        trbGreen.Value = Preview.BackColor.G
        trbBlue.Value = Preview.BackColor.B
        _Update = True

    End Sub
    Public Sub prev_mix()

        ' Builds an opaque color, so each trackbar value must lie in 0 to 255.
        Preview.BackColor = System.Drawing.Color.FromArgb(trbRed.Value, trbGreen.Value, trbBlue.Value)
        ' Option Compare Text makes this tab-name test case-insensitive.
        If TabControl.SelectedTab.Name = "TabPage3" Then
            Pallet.selectedNumber = color_in_pallet(Preview.BackColor)
        End If

    End Sub
    Public Sub textboxes()

        txtRed.Text = trbRed.Value.ToString()
        txtBlue.Text = trbBlue.Value.ToString()
        txtGreen.Text = trbGreen.Value.ToString()

    End Sub

    Private Sub Pallet_selectedChanged() Handles Pallet.selectedChanged

        ' Only Preview and the labels are refreshed here; the trackbars catch up when TabPage3 is
        ' selected.
        Preview.BackColor = ColorTranslator.FromHtml(Pallet.selectedName)
        names()

    End Sub


    Private Sub trbRed_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trbRed.ValueChanged

        ' The order matters: prev_mix rebuilds Preview before names reads it.
        If _Update = False Then Exit Sub
        textboxes()
        prev_mix()
        names()


    End Sub


    Private Sub trbGreen_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trbGreen.ValueChanged

        If _Update = False Then Exit Sub
        textboxes()
        prev_mix()
        names()

    End Sub


    Private Sub trbBlue_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trbBlue.ValueChanged


        If _Update = False Then Exit Sub
        textboxes()
        prev_mix()
        names()

    End Sub


    Private Sub TabControl_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl.SelectedIndexChanged

        If TabControl.SelectedTab.Name = "TabPage3" Then
            ' mix suppresses the trackbar handlers, so textboxes must be called here to show the
            ' new values.
            mix()
            textboxes()
        End If

    End Sub
End Class
