' Polls the WinINet connection state on a timer and shows it as a three-level label, Off,
' Intermittent or Good, which moves at most one step per tick. A tick that reports a connected
' flag steps the level up; a failed call, or the offline flag with no connected flag, steps it
' down. Going from Off to Good therefore takes two connected ticks in a row, and going from Good
' to Off takes two failed ones. ConnectionQualityString keeps the level between ticks and decides
' both the color and the next step, while Active starts and stops polling through the timer.
Option Compare Text
Public Class dormevanConnectQualityView
    ''' <summary>
    ''' Bit values tested with And against the flags the API fills in; 34, for instance, has both
    ''' lan (2) and offline (32) set.
    ''' </summary>
    Public Enum InetConnState As Integer
        modem = 1
        lan = 2
        proxy = 4
        ras = 16
        offline = 32
        configured = 64
    End Enum
    ''' <summary>
    ''' Put before the level in every label text; setting Info shows the bare prefix until the next
    ''' tick appends a level.
    ''' </summary>
    Private _Text As String = "Calidad Conexión:"
    Private _Active As Boolean = True
    ''' <summary>
    ''' Starts at Off, so the first connected tick shows Intermittent, not Good; Option Compare Text
    ''' makes the Select Case tests on it case-insensitive.
    ''' </summary>
    Private ConnectionQualityString As String = "Off"
    Public Property Info() As String
        Get
            Return _Text
        End Get
        Set(ByVal value As String)
            _Text = value
            lblConnectStatus.Text = value
        End Set
    End Property
    Public Property Active() As Boolean
        Get
            Return _Active
        End Get
        Set(ByVal value As Boolean)
            ' The timer is switched directly, so setting Active before the control loads already
            ' starts polling.
            _Active = value
            Timer1.Enabled = value
        End Set
    End Property
    ''' <summary>
    ''' Returns True when the system reports a connection, and fills lpSFlags with the state bits
    ''' that InetConnState names.
    ''' </summary>
    Private Declare Function InternetGetConnectedState Lib "wininet.dll" (ByRef lpSFlags As Integer, ByVal dwReserved As Integer) As Boolean
    Private Sub ConnectQualityView_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Active Then
            Timer1.Enabled = True
            Me.DoubleBuffered = True
        End If

    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        lblConnectStatus.Refresh()
        ' The return value is not used; the tick relies on the label update that happens inside
        ' CheckInetConnection.
        Dim bresult As Boolean = CheckInetConnection()
    End Sub

    Public Function CheckInetConnection() As Boolean
        Dim Checklong As Long
        Dim result As Boolean

        result = InternetGetConnectedState(Checklong, 0)

        ' Every connected-flag branch applies the same upward step; the offline branch, reached only
        ' when no other flag is set, steps down. If none of the listed flags is set, the state stays as it was.
        If result Then
            'Check if using LAN
            If (Checklong And InetConnState.lan) Then
                ' The ElseIf chain tests lan, modem, configured, proxy, ras and then offline, so
                ' the first matching flag picks the branch: flags 34 take the lan branch and step
                ' up.
                Select Case ConnectionQualityString
                    Case "Good"
                        lblConnectStatus.ForeColor = Color.Green
                        lblConnectStatus.Text = _Text & " Good"
                        ConnectionQualityString = "Good"
                    Case "Intermittent"
                        lblConnectStatus.ForeColor = Color.Green
                        lblConnectStatus.Text = _Text & " Good"
                        ConnectionQualityString = "Good"
                    Case "Off"
                        lblConnectStatus.ForeColor = Color.DarkOrange
                        lblConnectStatus.Text = _Text & " Intermittent"
                        ConnectionQualityString = "Intermittent"
                End Select
                ' Only the lan branch repaints the whole control at once; in the others the new
                ' label text and color appear on the label's next repaint.
                Me.Refresh()
            ElseIf (Checklong And InetConnState.modem) Then
                Select Case ConnectionQualityString
                    Case "Good"
                        lblConnectStatus.ForeColor = Color.Green
                        lblConnectStatus.Text = _Text & " Good"
                        ConnectionQualityString = "Good"
                    Case "Intermittent"
                        lblConnectStatus.ForeColor = Color.Green
                        lblConnectStatus.Text = _Text & " Good"
                        ConnectionQualityString = "Good"
                    Case "Off"
                        lblConnectStatus.ForeColor = Color.DarkOrange
                        lblConnectStatus.Text = _Text & " Intermittent"
                        ConnectionQualityString = "Intermittent"
                End Select
            ElseIf (Checklong And InetConnState.configured) Then
                Select Case ConnectionQualityString
                    Case "Good"
                        lblConnectStatus.ForeColor = Color.Green
                        lblConnectStatus.Text = _Text & " Good"
                        ConnectionQualityString = "Good"
                    Case "Intermittent"
                        lblConnectStatus.ForeColor = Color.Green
                        lblConnectStatus.Text = _Text & " Good"
                        ConnectionQualityString = "Good"
                    Case "Off"
                        lblConnectStatus.ForeColor = Color.DarkOrange
                        lblConnectStatus.Text = _Text & " Intermittent"
                        ConnectionQualityString = "Intermittent"
                End Select
            ElseIf (Checklong And InetConnState.proxy) Then
                Select Case ConnectionQualityString
                    Case "Good"
                        lblConnectStatus.ForeColor = Color.Green
                        lblConnectStatus.Text = _Text & " Good"
                        ConnectionQualityString = "Good"
                    Case "Intermittent"
                        lblConnectStatus.ForeColor = Color.Green
                        lblConnectStatus.Text = _Text & " Good"
                        ConnectionQualityString = "Good"
                    Case "Off"
                        lblConnectStatus.ForeColor = Color.DarkOrange
                        lblConnectStatus.Text = _Text & " Intermittent"
                        ConnectionQualityString = "Intermittent"
                End Select
            ElseIf (Checklong And InetConnState.ras) Then
                Select Case ConnectionQualityString
                    Case "Good"
                        lblConnectStatus.ForeColor = Color.Green
                        lblConnectStatus.Text = _Text & " Good"
                        ConnectionQualityString = "Good"
                    Case "Intermittent"
                        lblConnectStatus.ForeColor = Color.Green
                        lblConnectStatus.Text = _Text & " Good"
                        ConnectionQualityString = "Good"
                    Case "Off"
                        lblConnectStatus.ForeColor = Color.DarkOrange
                        lblConnectStatus.Text = _Text & " Intermittent"
                        ConnectionQualityString = "Intermittent"
                End Select
            ElseIf (Checklong And InetConnState.offline) Then
                Select Case ConnectionQualityString
                    Case "Good"
                        lblConnectStatus.ForeColor = Color.DarkOrange
                        lblConnectStatus.Text = _Text & " Intermittent"
                        ConnectionQualityString = "Intermittent"
                    Case "Intermittent"
                        lblConnectStatus.ForeColor = Color.Red
                        lblConnectStatus.Text = _Text & " Off"
                        ConnectionQualityString = "Off"
                    Case "Off"
                        lblConnectStatus.ForeColor = Color.Red
                        lblConnectStatus.Text = _Text & " Off"
                        ConnectionQualityString = "Off"
                End Select
            End If
        Else
            ' A failed call steps down the same way: Good, then Intermittent, then Off, which
            ' repeats on later failures.
            Select Case ConnectionQualityString
                Case "Good"
                    lblConnectStatus.ForeColor = Color.DarkOrange
                    lblConnectStatus.Text = _Text & "  Intermittent"
                    ConnectionQualityString = "Intermittent"
                Case "Intermittent"
                    lblConnectStatus.ForeColor = Color.Red
                    lblConnectStatus.Text = _Text & " Off"
                    ConnectionQualityString = "Off"
                Case "Off"
                    lblConnectStatus.ForeColor = Color.Red
                    lblConnectStatus.Text = _Text & " Off"
                    ConnectionQualityString = "Off"
            End Select
        End If
        ' True only when the call succeeds and at least one connected flag is set: flags 34 give
        ' True, flags 32 alone give False, and a failed call gives False whatever the flags hold.
        Return result AndAlso (Checklong And (InetConnState.lan Or InetConnState.modem Or InetConnState.configured Or InetConnState.proxy Or InetConnState.ras)) <> 0
    End Function
End Class
