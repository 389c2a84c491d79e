''' <summary>
''' Popup notice for the other parts. Each instance holds one frmNotify and hands every setting on
''' to it: Show slides the popup in from the MoveDirection side, and it slides out and is disposed
''' after DisplayTime seconds or when it is clicked. An instance therefore shows once.
''' </summary>
Public Class dormevanNotify

    Private ReadOnly mForm As New frmNotify

    Public Property MoveDirection() As Funciones.eMoveDirection
        Get
            Return mForm.MoveDirection
        End Get
        Set(ByVal value As Funciones.eMoveDirection)
            mForm.MoveDirection = value
        End Set
    End Property

    Public Property IconDisplay() As Funciones.eIconDisplay
        Get
            Return mForm.IconDisplay
        End Get
        Set(ByVal value As Funciones.eIconDisplay)
            mForm.IconDisplay = value
        End Set
    End Property

    ''' <summary>Colour of the title strip.</summary>
    Public Property HeaderColor() As Color
        Get
            Return mForm.HeaderColor
        End Get
        Set(ByVal value As Color)
            mForm.HeaderColor = value
        End Set
    End Property

    ''' <summary>Colour of the body under the title strip.</summary>
    Public Property BackColor() As Color
        Get
            Return mForm.BackColor
        End Get
        Set(ByVal value As Color)
            mForm.BackColor = value
        End Set
    End Property

    Public Property TitleColor() As Color
        Get
            Return mForm.TitleColor
        End Get
        Set(ByVal value As Color)
            mForm.TitleColor = value
        End Set
    End Property

    ''' <summary>Seconds before the popup closes by itself; 0 keeps it until it is clicked.</summary>
    Public Property DisplayTime() As Integer
        Get
            Return mForm.DisplayTime
        End Get
        Set(ByVal value As Integer)
            mForm.DisplayTime = value
        End Set
    End Property

    Public Property Text() As String
        Get
            Return mForm.Text
        End Get
        Set(ByVal value As String)
            mForm.Text = value
        End Set
    End Property

    Public Property Title() As String
        Get
            Return mForm.Title
        End Get
        Set(ByVal value As String)
            mForm.Title = value
        End Set
    End Property

    Public Sub Show()
        mForm.Show()
    End Sub

    Public Sub Show(ByVal sTitle As String, ByVal sText As String)
        mForm.Show(sTitle, sText)
    End Sub

    Public Sub Show(ByVal sTitle As String, ByVal sText As String, ByVal Seconds As Integer)
        mForm.Show(sTitle, sText, Seconds)
    End Sub

End Class
