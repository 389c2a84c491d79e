''' <summary>
''' Dialog where the user types extra text and then either prints it or, in save mode, just closes.
''' Printing checks the text and asks the user to confirm the printer is ready. It then shows the
''' wait window and lays out the page through a Print object. Imprimir sets up the X and Y fields
''' and the two fonts, AddText uses them for each line, and DisposeFonts releases the fonts on both
''' the success and the error path.
''' </summary>
Public Class frmTextoAdicional

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        LoadIcons()

    End Sub

    ''' <summary>
    ''' Drawing position for the next text line. Imprimir resets both values to 10 before each
    ''' print, and AddText advances Y.
    ''' </summary>
    Private Y As Single
    Private X As Single

    ''' <summary>
    ''' Created at the start of each print and disposed when it ends. Otherwise they are Nothing, so
    ''' AddText only works inside Imprimir.
    ''' </summary>
    Private FontArial10B As Font
    Private FontArial10 As Font

    Private _bPrint As Boolean = True
    ''' <summary>
    ''' Setting this swaps the button image between the print and save icons. When it is False, the
    ''' print button closes the dialog without checking or printing the text, which stays readable
    ''' through Texto.
    ''' </summary>
    Public Property Print() As Boolean
        Get
            Return Me._bPrint
        End Get

        Set(ByVal Value As Boolean)
            Me._bPrint = Value
            If Value Then
                Me.btImprimir.Image = LoadImg(eImage.iPrint)
            Else
                Me.btImprimir.Image = LoadImg(eImage.iSave)
            End If
        End Set
    End Property

    Public Property Texto() As String
        Get
            Return Me.txtTexto.Text

        End Get

        Set(ByVal Value As String)
            Me.txtTexto.Text = Value
        End Set
    End Property

    Public Property Informacion() As String
        Get
            Return Me.lblInfo.Text

        End Get

        Set(ByVal Value As String)
            Me.lblInfo.Text = Value
        End Set
    End Property

    '*********************************************************************
    Private Sub frmTextoAdicional_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.txtTexto.Select()
    End Sub

    '*********************************************************************
    Private Sub LoadIcons()
        Me.btCerrar.Image = LoadImg(eImage.iClose)
        Me.btImprimir.Image = LoadImg(eImage.iPrint)

    End Sub

    '*********************************************************************
    Private Sub btCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btCerrar.Click
        Me.Close()
    End Sub

    '*********************************************************************
    Private Sub btImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btImprimir.Click
        If Not Me.Print Then Me.Close() : Exit Sub

        ' Text made only of spaces counts as empty, and the dialog stays open.
        If Me.txtTexto.Text.Trim.Length = 0 Then
            MessageBox.Show("Debe escribir algún texto para ser impreso.", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        If MessageBox.Show("Asegúrece de que la impresora (default) se encuentra encendida" & vbLf & _
        "y de que la hoja están correctamente colocadas" & vbLf & vbLf & vbLf & _
        "(Debe colocarla de forma que el texto quede de cabeza y de espalda a la impresión)." _
        , Me.Text, MessageBoxButtons.OKCancel, MessageBoxIcon.Information) = DialogResult.Cancel _
        Then Exit Sub

        ' Imprimir passes its errors on to the Catch below, which shows them and leaves the dialog
        ' open; CloseWait runs on both paths.
        Try
            InitWait()
            Wait("Imprimiendo texto", eWaitType.ePrint)
            ' If the user declines the default printer, Imprimir returns without an error and the
            ' dialog still closes.
            Me.Imprimir()
            CloseWait()
            Me.Close()
        Catch ex As Exception
            CloseWait()
            MessageBox.Show("Ocurrió un error en la Impresión: " & vbLf & ex.Message & vbLf & vbLf & "Revise lo que ocurrió antes de volver a intentar. Gracias.", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    '*********************************************************************
    Private Sub Imprimir()
        On Error GoTo L0

        Dim C As Collection
        Dim I As Integer

        Dim Ptr As New Print
        ' When the named printer can't be selected, answering No (the default button) abandons
        ' printing without raising an error.
        If Not Ptr.SelectPrinter(sPrinterName, False) Then
            If MessageBox.Show("No ha sido posible encontrar la impresora llamada '" & sPrinterName & "'." & vbLf & "¿Desea utilizar la impresora por defecto para la impresión?", "Impresión", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then Exit Sub
        End If


        Me.FontArial10B = New Font("ARIAL", 10, FontStyle.Bold)
        Me.FontArial10 = New Font("ARIAL", 10, FontStyle.Regular)

        Me.X = 10
        Me.Y = 10

        Ptr.Width = 500
        Ptr.Height = 400

        Me.AddText(Ptr, "Información Adicional", True)
        ' A thin rule 350 wide at y 40, level with the blank line that AddText places at Y = 40.
        Ptr.AddRectangle(Pens.Black, 5, 40, 350, 0.5)
        Me.AddText(Ptr, "")
        ' CollectionText, given 43, splits the text into a 1-based Collection, and each item is
        ' printed as one line.
        C = CollectionText(Me.txtTexto.Text, 43, Nothing)
        For I = 1 To C.Count
            Me.AddText(Ptr, C.Item(I))
        Next
        Me.AddText(Ptr, "")

        ' Each AddText adds 15 to Y, so with n wrapped lines Y ends at 10 + 15 * (n + 3). For n =
        ' 2 that is 85, so the frame's last argument is 105, which encloses the final line.
        Ptr.AddRectangle(Pens.Black, 5, 5, 350, Me.Y + 20)
        Ptr.Print()
        Me.DisposeFonts()
        Exit Sub

' Frees the fonts, then raises the same error number, source and description again so the Catch in
' btImprimir_Click shows it.
L0:
        Me.DisposeFonts()
        Err.Raise(Err.Number, Err.Source, Err.Description)
    End Sub

    '*********************************************************************
    Private Sub AddText(ByRef Ptr As Print, ByVal Text As String, Optional ByVal Bold As Boolean = False)


        ' Y is advanced before drawing, so the first line lands at 25 rather than at the starting
        ' 10.
        Me.Y = Me.Y + 15
        If Not Bold Then
            Ptr.AddFullText(Text, FontArial10, Brushes.Black, Me.X, Me.Y)
        Else
            Ptr.AddFullText(Text, FontArial10B, Brushes.Black, Me.X, Me.Y)
        End If

    End Sub

    '*********************************************************************
    Private Sub DisposeFonts()
        ' Each field is checked for Nothing and then cleared, so a second call does nothing.
        If Me.FontArial10B IsNot Nothing Then Me.FontArial10B.Dispose() : Me.FontArial10B = Nothing
        If Me.FontArial10 IsNot Nothing Then Me.FontArial10.Dispose() : Me.FontArial10 = Nothing
    End Sub

End Class
