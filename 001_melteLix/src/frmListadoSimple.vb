' Lets the user review and edit a list of strings held in a StringCollection, with one row per
' entry in lvCatastros. The caller sets NumberCollection, and optionally SelectedItem, before the
' form loads. LoadList rebuilds the rows from the collection after every change. Adding stores the
' typed text trimmed and uppercased, and deleting removes the first case-insensitive match.
' Cancelling, once the user confirms, swaps in an empty collection and sets ChangeCancel so the
' caller can tell that the edits were discarded.
Option Compare Text
Public Class frmListadoSimple

    Public Sub New()
        MyBase.New()

        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()

        'Agregar cualquier inicialización después de la llamada a InitializeComponent()

    End Sub

    Private sModificar As String = Nothing
    Private _Selected As String = Nothing
    Private _bCancel As Boolean = False
    ''' <summary>
    ''' Holds the caller's own instance, so Add and Remove change it directly. It must be assigned
    ''' before Load, because LoadList enumerates it.
    ''' </summary>
    Private _Collection As Specialized.StringCollection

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
    Public Property NumberCollection() As Specialized.StringCollection
        Get
            Return _Collection
        End Get
        Set(ByVal Value As Specialized.StringCollection)
            _Collection = Value
        End Set
    End Property

#Region " Métodos del formulario "

    Private Sub btClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btClose.Click
        Me.Close()
    End Sub

    Private Sub LoadList()
        Dim sNombre As String
        Dim oEnum1 As Collections.Specialized.StringEnumerator

        lvCatastros.Items.Clear()
        lvCatastros.BeginUpdate()
        oEnum1 = _Collection.GetEnumerator
        Do While oEnum1.MoveNext
            sNombre = oEnum1.Current
            lvCatastros.Items.Add(sNombre)
        Loop
        lvCatastros.EndUpdate()
    End Sub

#End Region

    Private Sub btCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btCancel.Click
        If MessageBox.Show("¿Desea cerrar la lista sin que se apliquen los cambios?", _
         "Catastro", _
        MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            ' Replaces the field instead of clearing it, so NumberCollection now returns an empty
            ' list, while the caller's instance keeps any adds and deletes already made. The form
            ' closes whether the answer is Yes or No.
            _Collection = New Specialized.StringCollection
            _bCancel = True
        End If

        Me.Close()
    End Sub

    Private Sub btDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btDel.Click
        If lvCatastros.SelectedItems.Count > 0 Then
            DelNumber(lvCatastros.SelectedItems(0).Text)
        Else
            MessageBox.Show("Debe seleccionar el número a borrar", "Catastro", MessageBoxButtons.OK)
        End If
    End Sub
    Private Sub DelNumber(ByVal Number As String)
        Dim sNumber As String
        Dim oEnum1 As Collections.Specialized.StringEnumerator

        oEnum1 = _Collection.GetEnumerator
        Do While oEnum1.MoveNext
            sNumber = oEnum1.Current
            If sNumber.Trim.ToUpper = Number.Trim.ToUpper Then
                ' Leaving the loop right after Remove matters, because changing the
                ' StringCollection invalidates the enumerator, and one more MoveNext would throw.
                _Collection.Remove(sNumber)
                LoadList()
                Exit Do
            End If
        Loop
        ' Moves the selection when the deleted entry was selected. For example, with {"A1","B2"},
        ' SelectedItem "a1" and "A1" deleted, SelectedItem becomes "B2". If the list is now empty,
        ' the selection is left as it was.
        If Number.Trim.ToUpper = _Selected.Trim.ToUpper AndAlso _Collection.Count > 0 Then
            _Selected = _Collection(0)
        End If
    End Sub

    Private Sub frmListadoSimple_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadList()
    End Sub

    Private Sub btAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btAdd.Click
        Dim sNumber As String

        sNumber = InputBox("Digite el número", "Número", "", Me.Left, Me.Top)
        ' InputBox returns an empty string on Cancel. Nothing compares equal to an empty string
        ' here, so blank or cancelled input adds nothing.
        If sNumber.Trim <> Nothing Then
            _Collection.Add(sNumber.ToUpper.Trim)
            LoadList()
        End If
    End Sub
End Class
