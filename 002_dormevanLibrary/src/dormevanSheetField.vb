' A Windows Forms control for editing one field's layout. A label carries the field's name, with
' the field ID in its Tag, and three numeric up/down editors and a check box hold the top, left,
' length and cut values. The field loads from and saves to a FIELD XML element. Any change in the
' four editors raises Changed, but only while bInit is False. bInit starts True, so no Changed
' event fires until FieldInit, a load or a save clears it.
Imports System
Imports System.Xml
Imports System.Windows.Forms

Public Class dormevanSheetField
    ''' <summary>
    ''' While True, edits are kept from raising Changed, so that values set in code do not count as
    ''' user edits.
    ''' </summary>
    Dim bInit As Boolean = True

#Region "Propiedades Privadas"

    Public Event Changed()

    ''' <summary>
    ''' Routes the change events of all four editors to one handler, so each of them reports through
    ''' the same bInit check.
    ''' </summary>
    Private Sub Events()
        AddHandler nudUp.ValueChanged, AddressOf ValueChanged
        AddHandler nudLeft.ValueChanged, AddressOf ValueChanged
        AddHandler nudLen.ValueChanged, AddressOf ValueChanged
        AddHandler ckCut.CheckedChanged, AddressOf ValueChanged
    End Sub
#End Region
#Region "Propiedades Publicas"

    ''' <summary>
    ''' Cadena de Identificación de las propiedades
    ''' </summary>
    Public Property FieldID() As String
        Get
            Return lblName.Tag
        End Get
        Set(ByVal Value As String)
            lblName.Tag = Value
        End Set
    End Property

    ''' <summary>
    ''' Nombre del Campo
    ''' </summary>
    Public Property FieldName() As String
        Get
            Return lblName.Text
        End Get
        Set(ByVal Value As String)
            lblName.Text = Value
        End Set
    End Property

    ''' <summary>
    ''' Valor de la posición en altura
    ''' </summary>
    Public Property FieldUp() As Integer
        Get
            Return nudUp.Value
        End Get
        Set(ByVal Value As Integer)
            ' Setting a value through a property while bInit is False raises Changed. Loading from
            ' XML does not.
            nudUp.Value = Value
        End Set
    End Property

    ''' <summary>
    ''' Valor de la posición Izquierda-Derecha
    ''' </summary>
    Public Property FieldLeft() As Integer
        Get
            Return nudLeft.Value
        End Get
        Set(ByVal Value As Integer)
            nudLeft.Value = Value
        End Set
    End Property

    ''' <summary>
    ''' Largo del Campo
    ''' </summary>
    Public Property FieldLen() As Integer
        Get
            Return nudLen.Value
        End Get
        Set(ByVal Value As Integer)
            nudLen.Value = Value
        End Set
    End Property

    ''' <summary>
    ''' Valor que indica si el campo es cortado 
    ''' </summary>
    Public Property FieldCut() As Boolean
        Get
            Return ckCut.Checked
        End Get
        Set(ByVal Value As Boolean)
            ckCut.Checked = Value
        End Set
    End Property
#End Region

    ''' <summary>
    ''' Inicializa el Control
    ''' </summary>
    Public Sub FieldInit()
        bInit = False
    End Sub

    Public Sub FieldXML(ByVal xmlField As XmlElement)
        ' Set before the assignments because each assignment fires ValueChanged.
        bInit = True
        lblName.Tag = xmlField.GetAttribute("ID")
        lblName.Text = TextFormat(xmlField.GetAttribute("NAME"))
        ' The attribute text is converted implicitly to Decimal. A NumericUpDown throws if the
        ' value is outside its Minimum and Maximum.
        nudUp.Value = xmlField.GetAttribute("TOP")
        nudLeft.Value = xmlField.GetAttribute("LEFT")
        nudLen.Value = xmlField.GetAttribute("LENGHT")
        ' Accepts "True" or "False", which matches what the save writes from Checked.ToString.
        ckCut.Checked = xmlField.GetAttribute("CUT")
        bInit = False
    End Sub

    Public Function FieldXML() As XmlElement
        Dim xmlField As XmlElement
        xmlField = XML_CONFIG.CreateElement("FIELD")
        xmlField.SetAttribute("ID", lblName.Tag)
        ' The name is stored upper-cased whatever case the label shows.
        xmlField.SetAttribute("NAME", lblName.Text.ToUpper)
        xmlField.SetAttribute("TOP", nudUp.Value.ToString)
        xmlField.SetAttribute("LEFT", nudLeft.Value.ToString)
        ' The attribute name must stay identical to the one the load reads.
        xmlField.SetAttribute("LENGHT", nudLen.Value.ToString)
        xmlField.SetAttribute("CUT", ckCut.Checked.ToString)
        bInit = False
        Return xmlField
    End Function

    Private Sub ValueChanged()
        If Not bInit Then
            RaiseEvent Changed()
        End If
    End Sub

    Public Sub New()
        MyBase.New()

        ' Llamada requerida por el Diseñador Windows Forms.
        InitializeComponent()
        ' Must come after InitializeComponent, because the controls do not exist before it runs.
        Events()

    End Sub
End Class
