''' <summary>
''' A keypad dialog that collects either a signed whole number or an mm:ss time from digit buttons
''' and leaves the result in Tiempo before hiding itself. In value mode each digit is appended to
''' the label text, which is parsed when the user accepts. In time mode digits fill four slots in
''' colTime, which are shown as "mm:ss" and converted to seconds on accept. The minus button and
''' ShowResult keep the sign prefix in the label. Callers read Tiempo once the form is hidden, and
''' it is -999 if the dialog was closed.
''' </summary>
Public Class frmTime

#Region "Declaraciones"
    Public Enum eTipo As Integer
        etValor = 0
        etTiempo = 1
    End Enum
    ''' <summary>
    ''' -999 is the value callers see when nothing was accepted; btClose_Click sets it again.
    ''' </summary>
    Private _Tiempo As Integer = -999
    ''' <summary>
    ''' Only indices 1 to 4 are used, holding the minute tens, minute units, second tens and second
    ''' units; " " marks an empty slot.
    ''' </summary>
    Private colTime(4) As String
    ''' <summary>
    ''' Holds the index of the slot last written by SetTime; 0 means no digit has been entered yet.
    ''' </summary>
    Dim nPos As Integer = 0
    Dim bPositive As Boolean = True
    Dim oeTipo As eTipo

#End Region

#Region "Propiedades"
    Public Property Tiempo() As Integer
        Get
            Return _Tiempo
        End Get
        Set(ByVal value As Integer)
            _Tiempo = value
        End Set
    End Property
    Public Property TiempoS() As String
        Get
            Return lblTiempo.Text
        End Get
        Set(ByVal value As String)
            lblTiempo.Text = value
        End Set
    End Property
#End Region

#Region "Initializers"
    Public Sub New(Optional ByVal Tipo As eTipo = eTipo.etValor, _
                    Optional ByVal Titulo As String = "Indique el Valor")
        oeTipo = Tipo
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        ' Anyadimos el titulo dinamicamente
        If Tipo = eTipo.etValor Then
            lblTiempo.Text = "0"
        Else
            lblTiempo.Text = "  :  "
            lblTiempo.TextAlign = ContentAlignment.MiddleCenter
            btMinus.Visible = False
        End If
        DormevanFlatFormHeader1.TitleText = Titulo
        colTime(1) = " "
        colTime(2) = " "
        colTime(3) = " "
        colTime(4) = " "
    End Sub
#End Region

#Region "Event Handlers"
    Private Sub btAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btAceptar.Click
        If oeTipo = eTipo.etValor Then
            _Tiempo = CInt(lblTiempo.Text)
        Else
            ' Worked example: the digits 1, 2, 3, 0 give 12 * 60 + 30 = 750 seconds. With only 1
            ' and 2 typed, Val("  ") is 0, so the result is 720.
            _Tiempo = CInt(Val(colTime(1) + colTime(2))) * 60 + CInt(Val(colTime(3) + colTime(4)))
            If Not bPositive Then
                _Tiempo = _Tiempo * -1
            End If
        End If
        Me.Hide()
    End Sub
    Private Sub btClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btClose.Click
        _Tiempo = -999
        Me.Hide()
    End Sub
    Private Sub bt0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt0.Click
        AddNumber(0)
    End Sub
    Private Sub bt1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt1.Click
        AddNumber(1)
    End Sub
    Private Sub bt2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt2.Click
        AddNumber(2)
    End Sub
    Private Sub bt3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt3.Click
        AddNumber(3)
    End Sub
    Private Sub bt4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt4.Click
        AddNumber(4)
    End Sub
    Private Sub bt5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt5.Click
        AddNumber(5)
    End Sub
    Private Sub bt6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt6.Click
        AddNumber(6)
    End Sub
    Private Sub bt7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt7.Click
        AddNumber(7)
    End Sub
    Private Sub bt8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt8.Click
        AddNumber(8)
    End Sub
    Private Sub bt9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt9.Click
        AddNumber(9)
    End Sub
    Private Sub btMinus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btMinus.Click
        If bPositive Then
            bPositive = False
            btMinus.Text = "+"
        Else
            bPositive = True
            btMinus.Text = "-"
        End If
        ShowResult()
    End Sub
    Private Sub btC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btC.Click
        If oeTipo = eTipo.etValor Then
            lblTiempo.Text = "0"
        Else
            lblTiempo.Text = "  :  "
        End If
        ' Forcing the flag to False lets btMinus_Click flip it back to True, reset the button text
        ' to "-" and strip any sign from the label.
        bPositive = False
        btMinus_Click(sender, e)
        colTime(1) = " "
        colTime(2) = " "
        colTime(3) = " "
        colTime(4) = " "
        nPos = 0
    End Sub
#End Region

#Region "Methods"
    Private Sub AddNumber(ByVal Number As Integer)
        Try
            If oeTipo = eTipo.etValor Then
                ' Dropping the lone zero lets the first digit replace it; a removed "-" is put
                ' back by ShowResult.
                If lblTiempo.Text = "0" OrElse lblTiempo.Text = "-0" Then lblTiempo.Text = ""
                Dim nTmp As Integer
                ' If the extra digit would overflow Integer, the key press is ignored and the
                ' label stays unchanged.
                If Not Integer.TryParse(lblTiempo.Text & Number.ToString, nTmp) Then Exit Sub
                lblTiempo.Text = lblTiempo.Text & Number.ToString
                ShowResult()
            Else
                lblTiempo.Text = SetTime(Number)
            End If
        Catch ex As Exception

        End Try

    End Sub
    Private Function SetTime(ByVal Number As Integer) As String
        Try
            nPos += 1
            ' After four digits the next one wraps round and overwrites the minute tens slot.
            If nPos = 5 Then nPos = 1
            ' The Integer is implicitly converted to its single-digit text.
            colTime(nPos) = Number
            Return colTime(1) & colTime(2) & ":" & colTime(3) & colTime(4)
        Catch ex As Exception

        End Try
    End Function

    Private Sub ShowResult()
        Try
            Dim sValor As String = IIf(bPositive, "", "-")
            ' Removing any existing "-" first ensures the sign appears at most once.
            lblTiempo.Text = sValor & lblTiempo.Text.Replace("-", "")
        Catch ex As Exception

        End Try
    End Sub
#End Region

End Class
