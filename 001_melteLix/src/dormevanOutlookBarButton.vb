Imports System.Drawing
Imports System.ComponentModel
Imports System.Windows.Forms
Imports Microsoft.VisualBasic
Imports System

''' <summary>
''' Hidden from the designer component tray; Text is the default property.
''' </summary>
<DesignTimeVisible(False), _
 DefaultProperty("Text")> _
Public Class dormevanOutlookBarButton
    Implements IDisposable

    ' Eigenschaftenwerte.
    Private disposedValue As Boolean = False        ' Doppelte Aufrufe erkennen

    ' Interne Membervariable.
    Friend Owner As dormevanOutlookBar
    Friend State As ButtonState = ButtonState.Normal


#Region "Public Properties"

    Private _Text As String
    Public Property Text() As String
        Get
            Return _Text
        End Get
        Set(ByVal Value As String)
            _Text = Value
        End Set
    End Property

    Private _Visible As Boolean = True
    <DefaultValue(GetType(Boolean), "True")> _
    Public Property Visible() As Boolean
        Get
            Return _Visible
        End Get
        Set(ByVal Value As Boolean)
            _Visible = Value
            If Value = True Then
            Else
                ' Hiding resets the bounds to an empty rectangle; showing again leaves Rectangle
                ' as it is.
                Rectangle = New Rectangle
            End If
        End Set
    End Property

    Private _Selected As Boolean
    <Browsable(False)> _
    <DefaultValue(GetType(Boolean), "False")> _
    Public Property Selected() As Boolean
        Get
            Return _Selected
        End Get
        Set(ByVal Value As Boolean)
            Dim bln As Boolean = True
            _Selected = Value
            ' Setting False clears the owner's selected button whichever button it holds.
            ' SetSelectionChanged is called on every set, even when the value is unchanged.
            If Value = False Then
                Owner._SelectedButton = Nothing
            ElseIf Value = bln Then
                Owner._SelectedButton = Me
            End If
            Owner.SetSelectionChanged(Me)
        End Set
    End Property


    Private _Allowed As Boolean = True
    <DefaultValue(GetType(Boolean), "True")> _
    Public Property Allowed() As Boolean
        Get
            Return _Allowed
        End Get
        Set(ByVal Value As Boolean)
            _Allowed = Value
            ' Disallowing also hides the button; allowing again does not show it.
            If Value = False Then
                Visible = False
            End If
        End Set
    End Property

    Private _Image As Icon
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)> _
    Public Property Image() As Icon
        Get
            ' _Image stays Nothing, so assigning Nothing brings back the DefaultIcon fallback.
            If _Image Is Nothing Then
                Return My.Resources.DefaultIcon
            Else
                Return _Image
            End If
        End Get
        Set(ByVal Value As Icon)
            _Image = Value
        End Set
    End Property

    Friend Rectangle As Rectangle
    Friend isLarge As Boolean


    ' Objekt initialisieren.
    Public Sub New()
        ' Public constructors give each button its own new dormevanOutlookBar, so Selected has an
        ' owner to update. Only the Friend constructor attaches an existing bar.
        Owner = New dormevanOutlookBar
    End Sub

    Public Sub New(ByVal text As String, ByVal image As Icon)
        Owner = New dormevanOutlookBar
        Me.Text = text
        Me.Image = image
    End Sub

    Friend Sub New(ByVal owner As dormevanOutlookBar)
        Me.Owner = owner
    End Sub
#End Region

#Region " IDisposable-Unterstützung "
    ' Client-Code fügt diesen Code hinzu, damit das Objekt richtig bereinigt wird.
    ' Die Unterklasse muss Dispose überschreibend ausführen.
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposedValue Then
        End If
        Me.disposedValue = True
    End Sub

    ' Dieses Visual Basic-Stückchen wird hinzugefügt, um sicherzustellen, dass Dispose() von der Client-Anwendung aufgerufen wird.
    ' Dieser Code sollte nicht geändert werden. Code zur Bereinigung in Dispose(ByVal disposing As Boolean) einfügen.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Code zur Bereinigung in Dispose(ByVal disposing As Boolean) einfügen.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region

#Region "Overrides"
    Public Overrides Function ToString() As String
        ' Returns Nothing while Text has never been set.
        Return Me.Text
    End Function
#End Region

End Class
