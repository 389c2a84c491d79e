' Combines a combo box and a button into one control whose items come from a string list. The list
' can be set as comma-separated Text, set as a whole collection through TotalList, or edited in a
' modal dialog that the button opens. Each route replaces the stored list and then rebuilds the
' combo through LoadCollection, which selects the first entry. SimpleEdit picks which of the two
' dialogs opens, the resize handler places the combo and the button side by side, and the combo's
' text and selection events are raised again under this control's names.
Option Compare Text
Imports System.Windows.Forms
Public Class dormevanComboList
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Holds the entries themselves; the combo items are rebuilt from it by LoadCollection, so any
    ''' change to this list shows only after that call.
    ''' </summary>
    Private sListados As New Specialized.StringCollection
    Private _bSimple As Boolean = False
    Public Sub New()
        InitializeComponent()
        sListados = New Specialized.StringCollection()
    End Sub
    ''' <summary>
    ''' Both events pass on the inner combo box as sender, not this control.
    ''' </summary>
    Public Event TextChange As TextChangeEventHandler
    Public Event SelectedValueChanged As SelectedValueChangedEventHandler
    Public Delegate Sub TextChangeEventHandler(ByVal sender As Object, ByVal e As System.EventArgs)
    Public Delegate Sub SelectedValueChangedEventHandler(ByVal sender As Object, ByVal e As System.EventArgs)

    Public Property SimpleEdit() As Boolean
        Get
            Return _bSimple
        End Get
        Set(ByVal bsimple As Boolean)
            _bSimple = bsimple
        End Set
    End Property
    Public Property Sorted() As Boolean
        Get
            Return Me.cboList.Sorted
        End Get
        Set(ByVal Value As Boolean)
            cboList.Sorted = Value
        End Set
    End Property
    Public Property ButtonText() As String
        Get
            Return btChange.Text
        End Get
        Set(ByVal Value As String)
            Me.btChange.Text = Value
        End Set
    End Property
    Public Property Editable() As Boolean
        Get
            Return Me.btChange.Visible
        End Get
        Set(ByVal bEditable As Boolean)
            btChange.Visible = bEditable
            ' Reruns the resize layout so that the combo takes or gives back the button's space at
            ' once.
            DCIComboCatastro_Resize(Nothing, Nothing)
        End Set
    End Property
    ''' <summary>
    ''' The getter returns the current combo text, but the setter parses its value as a list:
    ''' setting "a, b" stores two entries, and the getter then returns "a".
    ''' </summary>
    Public Overrides Property Text() As String
        Get
            Return cboList.Text
        End Get
        Set(ByVal sList As String)
            sListados = FormatStringToStringCollection(sList)
            LoadCollection()
        End Set
    End Property
    Public ReadOnly Property Count() As Integer
        Get
            Return sListados.Count
        End Get
    End Property
    Public Property TotalList() As Specialized.StringCollection
        Get
            ' Returns the stored collection itself, so a caller's edits change Count at once but
            ' reach the combo only after the next LoadCollection; the setter keeps the caller's
            ' instance in the same way.
            Return sListados
        End Get
        Set(ByVal List As Specialized.StringCollection)
            sListados = List
            LoadCollection()
        End Set
    End Property
    Private Sub LoadCollection()
        cboList.Items.Clear()
        Dim s As String
        Dim oEnum As Specialized.StringEnumerator = sListados.GetEnumerator
        While oEnum.MoveNext
            s = oEnum.Current
            cboList.Items.Add(s)
        End While
        ' An empty list leaves the combo text as this method found it; otherwise the list's first
        ' entry becomes the text, even when Sorted shows another item first.
        If sListados.Count > 0 Then
            cboList.Text = sListados(0)
        End If
    End Sub
    Private Sub btChange_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btChange.Click
        If _bSimple Then
            OpenSimpleForm()
        Else
            OpenForm()
        End If
    End Sub
    Private Sub OpenForm()
        Dim frmFrm As New frmListado
        frmFrm.NumberCollection = sListados
        frmFrm.SelectedItem = cboList.Text
        frmFrm.Top = Me.Top
        frmFrm.Left = Me.Left
        frmFrm.ShowDialog()

        ' The edited list is reloaded before the dialog's selection is applied, because
        ' LoadCollection resets the text to the first entry.
        If frmFrm.ChangeCancel = False Then
            sListados = frmFrm.NumberCollection
            LoadCollection()
        End If
        ' VB compares a string with Nothing as if it were empty, so an empty selection also leaves
        ' the text unchanged.
        If frmFrm.SelectedItem <> Nothing Then
            cboList.Text = frmFrm.SelectedItem
        End If
        frmFrm.Dispose()
    End Sub
    ''' <summary>
    ''' Follows the same sequence as OpenForm, using the simpler dialog.
    ''' </summary>
    Private Sub OpenSimpleForm()
        Dim frmFrm As New frmListadoSimple
        frmFrm.NumberCollection = sListados
        frmFrm.SelectedItem = cboList.Text
        frmFrm.Top = Me.Top
        frmFrm.Left = Me.Left
        frmFrm.ShowDialog()

        If frmFrm.ChangeCancel = False Then
            sListados = frmFrm.NumberCollection
            LoadCollection()
        End If
        If frmFrm.SelectedItem <> Nothing Then
            cboList.Text = frmFrm.SelectedItem
        End If
        frmFrm.Dispose()
    End Sub

    Private Sub DCIComboCatastro_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        If Editable Then
            ' For example, a 200-pixel control with a 30-pixel button gives a 168-pixel combo and
            ' puts the button at x = 170, after a 2-pixel gap.
            cboList.Width = Me.Width - (btChange.Width + 2)
        Else
            cboList.Width = Me.Width - 1
        End If
        btChange.Left = cboList.Width + 2
        btChange.Height = cboList.Height
        ' Each resize sets the control's height back to the combo's height plus one pixel, since
        ' the button has just taken the combo's height.
        Me.Height = btChange.Height + 1
    End Sub

    Private Sub cboList_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboList.TextChanged
        RaiseEvent TextChange(sender, e)
    End Sub

    ''' <summary>
    ''' Walks the text one character at a time, and each separator closes the current entry,
    ''' trimmed: "a, b" gives a and b, "a,,b" gives a, an empty entry and b. Only a one-character
    ''' separator can ever match.
    ''' </summary>
    Private Function FormatStringToStringCollection(ByVal Text As String, Optional ByVal Separator As String = ",") As Specialized.StringCollection
        Dim oColleccion As New Specialized.StringCollection
        Dim sLista As String = Nothing
        ' Text = Nothing is also True for an empty string in VB, so both cases yield an empty
        ' collection.
        If Text Is Nothing OrElse Text = Nothing Then
            Return oColleccion
        End If
        For n As Integer = 1 To Text.Length
            If Mid(Text, n, 1) = Separator Then
                oColleccion.Add(Trim(sLista))
                sLista = Nothing
            Else
                sLista += Mid(Text, n, 1)
            End If
        Next
        ' The last segment is added if it has any characters before trimming, so "a, " ends with
        ' an empty entry while "a," does not.
        If Len(sLista) > 0 Then
            oColleccion.Add(sLista.Trim())
        End If
        Return oColleccion
    End Function

    Private Sub cboList_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboList.SelectedValueChanged
        RaiseEvent SelectedValueChanged(sender, e)
    End Sub
End Class
