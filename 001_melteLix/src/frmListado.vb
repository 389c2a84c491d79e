' Lets the user edit a list of uppercase strings that the caller passes in through
' NumberCollection. The list view is rebuilt from that collection after every change, and add and
' change reuse one input panel. A change is done as an add of the new text followed by a delete of
' the old one. The caller reads SelectedItem, and checks ChangeCancel to tell whether the edits
' were dropped.
Option Compare Text
Option Explicit On
Option Strict On
Public Class frmListado

    ''' <summary>
    ''' Holds the list text being edited; while it has a value, OK deletes this old entry after
    ''' adding the new one.
    ''' </summary>
    Private sModificar As String = Nothing
    Private _bCancel As Boolean = False
    Private _Collection As System.Collections.Specialized.StringCollection
    Private _Selected As String = Nothing

    Public Sub New()
        MyBase.New()

        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()

        'Agregar cualquier inicialización después de la llamada a InitializeComponent()

    End Sub

    Public Property SelectedItem() As String
        Get
            Return _Selected
        End Get
        Set(ByVal Value As String)
            _Selected = Value
        End Set
    End Property
    Public ReadOnly Property ChangeCancel() As Boolean
        Get
            Return _bCancel
        End Get
    End Property
    ''' <summary>
    ''' The collection is held by reference, so adds and removes act on the caller's own object.
    ''' </summary>
    Public Property NumberCollection() As System.Collections.Specialized.StringCollection
        Get
            Return _Collection
        End Get
        Set(ByVal Value As System.Collections.Specialized.StringCollection)
            _Collection = Value
        End Set
    End Property
    Private Sub btClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btClose.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Must not run before NumberCollection is assigned, because it enumerates _Collection;
    ''' BeginUpdate and EndUpdate stop the view redrawing for each added item.
    ''' </summary>
    Private Sub LoadList()
        Dim sNumber As String
        Dim myEnum As System.Collections.Specialized.StringEnumerator

        lvCatastros.BeginUpdate()
        lvCatastros.Items.Clear()
        myEnum = _Collection.GetEnumerator
        While myEnum.MoveNext
            sNumber = myEnum.Current
            lvCatastros.Items.Add(sNumber)
        End While
        lvCatastros.EndUpdate()
    End Sub
    Private Sub btAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btAdd.Click
        txtCatastro.Text = Nothing
        paNormal.Enabled = False
        paAdd.Visible = True
        txtCatastro.Select()
    End Sub
    Private Sub btOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btOK.Click
        If txtCatastro.Text.Trim.Length > 0 Then
            ' Entries are stored trimmed and uppercased, so " ab1 " is stored as "AB1".
            _Collection.Add(txtCatastro.Text.ToUpper.Trim())
            LoadList()
        End If
        ' With Option Compare Text an empty string equals Nothing, so this runs only for a
        ' non-empty value.
        If sModificar <> Nothing Then
            DelNumber(sModificar)
            sModificar = Nothing
        End If
        paNormal.Enabled = True
        paAdd.Visible = False
    End Sub
    Private Sub btCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btCancel.Click
        If MessageBox.Show("¿Desea cerrar la lista sin que se apliquen los cambios?", "Catastro", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            ' Points the field at a new empty collection; the caller's own object already holds
            ' the edits, so _bCancel tells it to ignore them.
            _Collection = New System.Collections.Specialized.StringCollection
            _bCancel = True
        End If
        Me.Close()
    End Sub
    Private Sub btDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btDel.Click
        If lvCatastros.SelectedItems.Count > 0 Then
            DelNumber(lvCatastros.SelectedItems.Item(0).Text)
        Else
            MessageBox.Show("Debe seleccionar el número a borrar", "Catastro", MessageBoxButtons.OK)
        End If
    End Sub

    Private Sub DelNumber(ByVal Number As String)
        Dim sNumber As String
        Dim myEnum As System.Collections.Specialized.StringEnumerator

        myEnum = _Collection.GetEnumerator
        ' Leaving the loop right after Remove keeps the enumerator from moving on over a
        ' collection that has changed; only the first match, ignoring case, is removed.
        While myEnum.MoveNext
            sNumber = myEnum.Current
            If sNumber.Trim.ToUpper = Number.Trim.ToUpper Then
                _Collection.Remove(sNumber)
                LoadList()
                Exit While
            End If
        End While
        ' If the deleted text was the selection and entries remain, the first entry becomes the
        ' selection.
        If Number.Trim.ToUpper = _Selected.Trim.ToUpper AndAlso _Collection.Count > 0 Then
            _Selected = _Collection(0)
        End If
    End Sub
    Private Sub frmCatastro_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadList()
    End Sub

    Private Sub txtCatastro_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCatastro.KeyDown
        If e.KeyCode = Keys.Enter Then
            btOK_Click(sender, e)
        ElseIf e.KeyCode = Keys.Escape Then
            ' Clearing both makes the OK handler add nothing and delete nothing, so Escape only
            ' closes the input panel.
            sModificar = Nothing
            txtCatastro.Text = Nothing
            btOK_Click(sender, e)
        End If
    End Sub

    Private Sub btChange_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btChange.Click
        If lvCatastros.SelectedItems.Count > 0 Then
            ' Remembering the old text makes the next OK a replace rather than a plain add.
            sModificar = lvCatastros.SelectedItems.Item(0).Text
            txtCatastro.Text = lvCatastros.SelectedItems.Item(0).Text
            paNormal.Enabled = False
            paAdd.Visible = True
        End If
    End Sub

    Private Sub btNoOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btNoOK.Click
        sModificar = Nothing
        txtCatastro.Text = Nothing
        paNormal.Enabled = True
        paAdd.Visible = False
    End Sub
End Class
