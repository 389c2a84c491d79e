' Collects free text from the user and, when Print is true, lays it out as a boxed "Información
' Adicional" sheet and shows a print preview for the printer named by sPrinterName. When Print is
' false, the action button just closes the form. The click handler checks for text, asks the user
' to confirm the paper is in place, and wraps Imprimir in a wait dialog, closing the form only if
' no error is raised. Imprimir and AddText share the X and Y fields as a drawing cursor, and every
' AddText call moves it down before drawing.
Imports dormevan.Library.modFunction
Imports System.Drawing.Printing
Imports melteLix
Public Class frmTextoAdicional

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

        LoadIcons()
        AddSoundEvent(Me)
        TouchAjust(Me)
    End Sub

#Region " Properties "

    Private _bPrint As Boolean = True
    ''' <summary>
    ''' Setting this also swaps the button image, so the icon shows the print or save action that
    ''' the click will carry out.
    ''' </summary>
    Public Property Print() As Boolean
        Get
            Return Me._bPrint
        End Get
        Set(ByVal Value As Boolean)
            Me._bPrint = Value
            If Value = True Then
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

#End Region

    Private Sub frmTextoAdicional_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.txtTexto.Select()
    End Sub


    Private Sub LoadIcons()
        Me.btCerrar.Image = LoadImg(eImage.iClose)
        Me.btImprimir.Image = LoadImg(eImage.iPrint)
    End Sub

    Private Sub btCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btCerrar.Click
        Me.Close()
    End Sub

    Private Sub btImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btImprimir.Click
        ' With Print false, the form closes without any checks, and the caller can still read
        ' Texto.
        If Not Me.Print Then
            Me.Close()
            Exit Sub
        End If
        ' Trim makes text that is only whitespace count as empty.
        If Me.txtTexto.Text.Trim.Length = 0 Then
            MessageBox.Show("Debe escribir algún texto para ser impreso.", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If MessageBox.Show("Asegúrece de que la impresora (llamada: '" & sPrinterName & "') se encuentra encendida" & Chr(10) & _
                            "y de que la hoja están correctamente colocadas" & Chr(10) & Chr(10) & Chr(10) & _
                            "(Debe colocarla de forma que el texto quede de cabeza y de espalda a la impresión).", _
                            Me.Text, _
                            MessageBoxButtons.OKCancel, _
                            MessageBoxIcon.Information) = Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        End If
        ' CloseWait runs on both paths, and on an error the form stays open so the typed text is
        ' kept.
        Try
            InitWait()
            Wait("Imprimiendo texto", eWaitType.ePrint)
            Imprimir()
            CloseWait()
            Me.Close()
        Catch ex As Exception
            CloseWait()
            MessageBox.Show("Ocurrió un error en la Impresión: " & Chr(10) & ex.Message & Chr(10) & Chr(10) & "Revise lo que ocurrió antes de volver a intentar. Gracias.", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub Imprimir()
        ' Errors in this method are passed on by the L0 handler to the caller's Catch, which
        ' shows them and leaves the form open.
        On Error GoTo L0
        Dim Ptr As New Print
        ' If the named printer is not found and the user answers No, Exit Sub returns without an
        ' error, so the caller goes on to close the form.
        If Not Ptr.SelectPrinter(sPrinterName, False) Then
            If MessageBox.Show("No ha sido posible encontrar la impresora llamada '" & sPrinterName & "'." & Chr(10) & _
                    "¿Desea utilizar la impresora por defecto para la impresión?", _
                    "Impresión", _
                    MessageBoxButtons.YesNo, _
                    MessageBoxIcon.Question, _
                    MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then Exit Sub
        End If
        ' The cursor is reset on every call, so a second print does not start where the last one
        ' ended.
        Me.X = 10
        Me.Y = 10
        Ptr.Width = 500
        Ptr.Height = 400
        Me.AddText(Ptr, "Información Adicional", True)
        ' The first AddText put the heading at Y = 25, so this rule at 40 sits just below it.
        Ptr.AddRectangle(Pens.Black, 5, 40, 350, 0.5F)
        Me.AddText(Ptr, "", False)

        Dim Coll As Collection = CollectionText(Me.txtTexto.Text, 43, Nothing)
        ' The Collection is 1-based, so the loop runs from 1 to Count, and each item becomes one
        ' printed line.
        For i As Integer = 1 To Coll.Count
            Me.AddText(Ptr, Coll(i), False)
        Next

        Me.AddText(Ptr, "", False)
        ' The frame height follows the cursor. With three text lines, Y = 10 + 15 × 6 = 100, so
        ' the frame runs 120 units down from 5.
        Ptr.AddRectangle(Pens.Black, 5, 5, 350, Me.Y + 20)
        Ptr.PrintPreview()
        Exit Sub
L0:
        Err.Raise(Err.Number, Err.Source, Err.Description)
    End Sub

    ''' <summary>
    ''' Y is advanced before drawing, so each line lands 15 units below the previous one.
    ''' </summary>
    Private Sub AddText(ByRef Ptr As Print, ByVal Text As String, Optional ByVal Bold As Boolean = False)
        Me.Y += 15
        If Bold = False Then
            Ptr.AddFullText(Text, oFontN, Brushes.Black, Me.X, Me.Y)
        Else
            Ptr.AddFullText(Text, oFontB, Brushes.Black, Me.X, Me.Y)
        End If
    End Sub

    Private Y As Single
    Private X As Single
    Private ReadOnly oFontB As New Font("ARIAL", 10, FontStyle.Bold)
    Private ReadOnly oFontN As New Font("ARIAL", 10, FontStyle.Regular)

    ''' <summary>
    ''' The two fonts belong to the form and are released with it.
    ''' </summary>
    Private Sub frmTextoAdicional_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Disposed
        oFontB.Dispose()
        oFontN.Dispose()
    End Sub
End Class
