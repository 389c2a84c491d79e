' A user control that shows a chosen year and month in a label and lets the user pick one from a
' drop-down list of the twelve months of a year. Clicking the button or double-clicking the label
' grows the control to show the panel and fills the list through LoadMeses. Picking an item sets
' Ano and Mes, stores the combined value and collapses the panel. Side buttons step the listed
' year or move the value one month back or forward through AnoMesAnterior and AnoMesSiguiente,
' which both go through SetAnoMes. The bShow flag tracks the open state so that Resize leaves the
' layout alone while the list is shown.
Option Compare Text

#Region " Imports "
Imports System.Math
#End Region

Public Class dormevanComboAnoMes
    Inherits System.Windows.Forms.UserControl

#Region " Declarations "

    ''' <summary>
    ''' Ano and Mes start at the current year and month when the control is created.
    ''' </summary>
    Dim _Ano As Integer = Now.Year
    Dim _Mes As Integer = Now.Month
    ''' <summary>
    ''' Combined value such as 202403: the year is in the first four digits and the month in the
    ''' next two, the positions the Value setter and the month-step functions read.
    ''' </summary>
    Dim _AnoMes As Integer
    ''' <summary>
    ''' True while the drop-down panel is open; the Resize handler checks it.
    ''' </summary>
    Dim bShow As Boolean = False
    ''' <summary>
    ''' Decides whether the Value setter raises ValueChanged itself or parses the value into Ano and
    ''' Mes instead.
    ''' </summary>
    Dim _bChangeText As Boolean = False
    ''' <summary>
    ''' Back colour given to the list item for today's year and month.
    ''' </summary>
    Dim _ActualColor As Color = Color.LightCyan
    Dim _VerMove As Boolean = True
#End Region

#Region " New "

    Public Sub New()
        MyBase.New()

        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()
        ' Init collapses the control, so it starts out showing only the value label.
        Init()
        'Agregue cualquier inicialización después de la llamada a InitializeComponent()

    End Sub

#End Region

#Region " Events "

    Public Event ValueChanged(ByVal sender As Object, ByVal Value As String)

#End Region

#Region " Properties "

    Public Property ActualMonthColor() As Color
        Get
            Return _ActualColor
        End Get
        Set(ByVal Value As Color)
            _ActualColor = Value
        End Set
    End Property

    Public Property ChangingText() As Boolean
        Get
            Return _bChangeText
        End Get
        Set(ByVal Value As Boolean)
            _bChangeText = Value
        End Set
    End Property

    Public Property ShowMoveButtons() As Boolean
        Get
            Return _VerMove
        End Get
        Set(ByVal Value As Boolean)
            _VerMove = Value
            ' The setter shows or hides the one-month step buttons right away.
            btLeft2.Visible = _VerMove
            btRight2.Visible = _VerMove
        End Set
    End Property

    Public Property ShowCombo() As Boolean
        Get
            Return btShow.Visible
        End Get
        Set(ByVal Value As Boolean)
            btShow.Visible = Value
        End Set
    End Property

    Public Overrides Property Text() As String
        Get
            Return lblValue.Text
        End Get
        Set(ByVal Value As String)

        End Set
    End Property

    Public Property ValueBackColor() As System.Drawing.Color
        Get
            Return lblValue.BackColor
        End Get
        Set(ByVal Value As System.Drawing.Color)
            lblValue.BackColor = Value
        End Set
    End Property

    Public Property Ano() As Integer
        Get
            Return _Ano
        End Get
        Set(ByVal Value As Integer)
            _Ano = Value
            ' Ano and Mes both rebuild the label from both fields, giving text such as "2024 - "
            ' followed by the result of Funciones.MonthName.
            lblValue.Text = _Ano.ToString & " - " & _
                            Funciones.MonthName(_Mes, True)
        End Set
    End Property

    Public Property Mes() As Integer
        Get
            Return _Mes
        End Get
        Set(ByVal Value As Integer)
            _Mes = Value
            lblValue.Text = _Ano.ToString & " - " & _
                            Funciones.MonthName(_Mes, True)
        End Set
    End Property

    Public Property Value() As String
        Get
            Return _AnoMes
        End Get
        Set(ByVal Value As String)
            _AnoMes = Value
            ' If ChangingText is False, this raises ValueChanged with the value as an integer. If
            ' it is True, the string is split instead: "202403" gives Ano 2024 and Mes 3.
            If Not _bChangeText Then
                RaiseEvent ValueChanged(Me, CInt(Value))
            Else
                Ano = Mid(_AnoMes, 1, 4)
                Mes = Mid(_AnoMes, 5, 2)
            End If
        End Set
    End Property

#End Region

#Region " Methods "

    Private Sub Init()
        ViewControl(False)
    End Sub

    ''' <summary>
    ''' Rebuilds the list with twelve items for the given year, with item text such as "2024 - 3"
    ''' and sub-items for the year and the month name. BeginUpdate and EndUpdate hold back redrawing
    ''' while the items are replaced.
    ''' </summary>
    Private Sub LoadMeses(ByVal Ano As Integer)
        Dim Mes As Integer
        Dim lvItem As ListViewItem

        With lvMeses
            .BeginUpdate()
            .Items.Clear()
            For Mes = 1 To 12
                lvItem = .Items.Add(Ano.ToString & " - " & Mes.ToString)
                lvItem.SubItems.Add(Ano.ToString)
                lvItem.SubItems.Add(Funciones.MonthName(Mes, True))
                If Ano = Now.Year And Mes = Now.Month Then
                    lvItem.BackColor = _ActualColor
                End If
            Next
            ReSizeColumns()
            .EndUpdate()
        End With
    End Sub

    ''' <summary>
    ''' When open, the height is the label height plus 250 so the panel fits. When closed, the
    ''' height equals the label height.
    ''' </summary>
    Private Sub ViewControl(Optional ByVal Visible As Boolean = True)

        btShow.Height = lblAnoMes.Height
        If Visible Then
            paPanel.Visible = True
            Me.Height = lblValue.Height + 250
        Else
            paPanel.Visible = False
            Me.Height = lblValue.Height
        End If
        ReSizeColumns()
    End Sub

    ''' <summary>
    ''' Column 1 gets a third of the list width plus 10, and column 2 gets the rest. For example, a
    ''' width of 300 gives 110 and 190. Column 0 is left as it is.
    ''' </summary>
    Private Sub ReSizeColumns()
        With lvMeses
            .BeginUpdate()
            .Columns(1).Width = (.Width / 3) + 10
            .Columns(2).Width = .Width - .Columns(1).Width
            .EndUpdate()
        End With
    End Sub

    Private Sub btShow_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btShow.Click
        If paPanel.Visible Then
            bShow = False
            ViewControl(False)
        Else
            ' The list is reloaded from the current Ano before opening, so it always starts at the
            ' selected year.
            LoadMeses(Ano)
            bShow = True
            ViewControl(True)
        End If
    End Sub

    Private Sub cboAnoMes_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Leave
        bShow = False
        ViewControl(False)
    End Sub

    Private Sub cboAnoMes_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' The label and button are laid out only while the control is collapsed. While it is open,
        ' Height includes the panel, and that height would otherwise be copied into the label.
        If Not bShow Then
            lblValue.Width = Me.Width - (btShow.Width + 2)
            btShow.Left = lblValue.Width + 1
            lblValue.Height = Me.Height
            paTop1.Height = lblValue.Height
            btShow.Height = lblValue.Height
            Me.Height = lblValue.Height + 1
        End If
    End Sub

    Private Sub lvMeses_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvMeses.Click
        If lvMeses.SelectedItems.Count > 0 Then
            ' The year and month come from passing the selected item's text to Funciones.LoadID
            ' and Funciones.LoadText. Value then gets them joined through Funciones.NumberSTR(Mes,
            ' 2).
            Ano = Funciones.LoadID(lvMeses.SelectedItems(0).Text)
            Mes = Funciones.LoadText(lvMeses.SelectedItems(0).Text)
            Value = Ano.ToString & _
                    Funciones.NumberSTR(Mes, 2)
            lblValue.Text = Ano.ToString & " - " & _
                            Funciones.MonthName(Mes, True)
            bShow = False
            ViewControl(False)
            If _bChangeText Then
                RaiseEvent ValueChanged(sender, Value)
            End If
        End If
    End Sub

    Private Sub btRight_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btRight.Click
        ' Changing Ano also refreshes the label; the list is then rebuilt for the new year.
        Ano += 1
        LoadMeses(Ano)
    End Sub

    Private Sub btLeft_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btLeft.Click
        Ano -= 1
        LoadMeses(Ano)
    End Sub

    Public Function AnoMesFecha(ByVal AnoMes As Integer) As DateTime
        Dim ssAnoMes As String = AnoMes.ToString

        ' Builds "01/MM/YYYY" from the digit positions and relies on implicit conversion to
        ' DateTime; 202403 gives "01/03/2024".
        Return "01/" & _
               Mid(ssAnoMes, 5, 2) & "/" & _
               Mid(ssAnoMes, 1, 4)
    End Function

#Region " AnoMes Anterior "

    Public Function AnoMesAnterior(ByVal AnoMes As Integer) As Integer
        Dim Ano As Integer
        Dim Mes As Integer
        Dim ssAnoMes As String = AnoMes.ToString

        Ano = Mid(ssAnoMes, 1, 4)
        Mes = Mid(ssAnoMes, 5, 2)

        ' January goes to month 0 and the year before, and the Select turns the 0 into 12. For
        ' example, 202401 gives 202312. SetAnoMes shows the result, and the concatenated string is
        ' returned as an integer.
        If Mes = 1 Then
            Ano -= 1
            Mes -= 1
        Else
            Mes -= 1
        End If
        Select Case Mes
            Case 0
                Mes = 12
            Case 13
                Mes = 1
        End Select
        SetAnoMes(Ano, Mes)
        Return Ano.ToString & Funciones.NumberSTR(Mes.ToString, 2)
    End Function

    Public Function AnoMesSiguiente(ByVal AnoMes As Integer) As Integer
        Dim Ano, Mes As Integer
        Dim ssAnoMes As String = AnoMes.ToString

        Ano = Mid(ssAnoMes, 1, 4)
        Mes = Mid(ssAnoMes, 5, 2)

        ' December goes to month 13 and the next year, and the Select turns the 13 into 1. For
        ' example, 202412 gives 202501.
        If Mes = 12 Then
            Ano += 1
            Mes += 1
        Else
            Mes += 1
        End If
        Select Case Mes
            Case 0
                Mes = 12
            Case 13
                Mes = 1
        End Select

        SetAnoMes(Ano, Mes)
        Return Ano.ToString & Funciones.NumberSTR(Mes.ToString, 2)
    End Function

#End Region

    Private Sub btLeft2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btLeft2.Click
        ' Builds the current value with the month padded to two digits (2024 and 3 give "202403").
        ' The return value is not used, because SetAnoMes already updates the control.
        AnoMesAnterior(Ano.ToString & Mes.ToString.PadLeft(2, "0"))
    End Sub

    Private Sub btRight2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btRight2.Click
        AnoMesSiguiente(Ano.ToString & Mes.ToString.PadLeft(2, "0"))
    End Sub

    Private Sub SetAnoMes(ByVal Ano As Integer, ByVal Mes As String)
        Me.Ano = Ano
        Me.Mes = Mes
        ' Assigning Value raises ValueChanged only when ChangingText is False. The If below raises
        ' it only when ChangingText is True, so each call gives exactly one event.
        Me.Value = Ano.ToString & Funciones.NumberSTR(Me.Mes, 2)
        Me.lblValue.Text = Ano.ToString & " - " & Funciones.MonthName(Mes, True)
        If _bChangeText Then
            RaiseEvent ValueChanged(Nothing, Me.Value)
        End If
    End Sub

    Private Sub lblValue_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblValue.DoubleClick
        ' A double-click on the label opens or closes the list, the same as the button.
        btShow_Click(sender, e)
    End Sub
#End Region

End Class
