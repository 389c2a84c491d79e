Namespace Global.dormevan.NavigationBar

    ''' <summary>
    ''' Data of NaviBar.ActiveBandChanging: the band about to become active. Setting Canceled keeps
    ''' the band that is active now.
    ''' </summary>
    Public Class NaviBandEventArgs
        Inherits EventArgs

        Private ReadOnly mNewActiveBand As NaviBand
        Private mblnCanceled As Boolean

        Public Sub New(ByVal newActiveBand As NaviBand)
            mNewActiveBand = newActiveBand
        End Sub

        Public ReadOnly Property NewActiveBand() As NaviBand
            Get
                Return mNewActiveBand
            End Get
        End Property

        Public Property Canceled() As Boolean
            Get
                Return mblnCanceled
            End Get
            Set(ByVal value As Boolean)
                mblnCanceled = value
            End Set
        End Property

    End Class

End Namespace
