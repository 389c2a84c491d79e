' Shared helpers: a 216-color palette grid with lookup, a modal color picker, splitting of "id -
' text" strings, Spanish month names, zero padding, and a routine that forces garbage collection
' and trims the process working set. The picker exchanges colors with ColorPickerForm only through
' the module fields startColor and selectedColor. pallet_colors_load must run before
' color_in_pallet can find anything.
Option Compare Text
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports Microsoft.Win32
Imports System.Runtime.InteropServices

<System.CLSCompliant(False)> Public Module Funciones
    Public startColor As Color
    Public selectedColor As Color

    Declare Function SendMessage Lib "user32.dll" Alias "SendMessage" (ByVal hWnd As IntPtr, ByVal wMsg As Integer, ByVal wParam As Integer, ByRef lParam As Funciones.RECT) As Integer

    ''' <summary>
    ''' Fields follow the Win32 RECT order (left, top, right, bottom), so the structure can be
    ''' passed by reference to SendMessage.
    ''' </summary>
    Public Structure RECT
        Dim left As Integer
        Dim top As Integer
        Dim right As Integer
        Dim bottom As Integer
    End Structure

    ''' <summary>
    ''' One palette cell: its "#RRGGBB" text, the color, its column (1-12) in _x and its row (1-18)
    ''' in _y.
    ''' </summary>
    Structure _color
        Dim _name As String
        Dim Color As Color
        Dim _x As Integer
        Dim _y As Integer
    End Structure
    ''' <summary>
    ''' NotMove takes the value after LeftBottom, which is 8.
    ''' </summary>
    Enum eMoveDirection
        TopLeft
        TopRight
        BottomRight
        BottomLeft
        RightTop
        RightBottom
        LeftTop
        LeftBottom
        ''' <summary>
        ''' Shown in place at the bottom right corner, without sliding. The names below it are
        ''' other callers' names for existing directions: Up rises from the bottom right corner,
        ''' dwFromRightToLeft comes in from the right edge at the bottom.
        ''' </summary>
        NotMove
        Up = BottomRight
        dwFromRightToLeft = RightBottom
    End Enum
    Enum eIconDisplay
        People
        ErrorX
        Process
        Folder
        Question
        Clock
        Cards
        Bulb
        Hand
        Info
        AllCheck
        ViewTable
        Font
        People2
        People3
        Shell

        Chart
        ''' <summary>
        ''' System entries start at 100, so they never clash with the picture values 0 to 16 above.
        ''' </summary>
        SystemApplication = 100
        SystemError = 101
        SystemAsterisk = 102
        SystemExclamation = 103
        SystemHand = 104
        SystemInformation = 105
        SystemQuestion = 106
        SystemWarning = 107
        SystemWinLogo = 108

        ''' <summary>
        ''' Other callers' names for the pictures above. NoIcon (also eNone) shows no picture.
        ''' </summary>
        eInformation = Info
        eHand = Hand
        eCaution = SystemWarning
        eUser = People
        dwInformation = Info
        NoIcon = -1
        eNone = NoIcon

    End Enum

    ''' <summary>
    ''' Slots 1 to 216 hold the palette. Slot 0 stays unfilled, which lets color_in_pallet use 0 for
    ''' "not found".
    ''' </summary>
    Public pallet_colors(216) As _color
    Public Function ShowColorPicker() As Color
        Return ShowColorPic(Color.White)
    End Function
    Public Function ShowColorPicker(ByVal color As Color) As Color
        Return ShowColorPic(color)
    End Function
    Public Sub pallet_colors_load()
        Dim color As String = "", R As String = "", G As String = "", b As String = ""
        ' Eighteen rows of twelve fill indexes 1 to 216 through (x - 1) * 12 + y. For example, x =
        ' 13 and y = 7 give red FF, green FF and blue 00, which is "#FFFF00" at index 151.
        For x As Integer = 1 To 18
            For y As Integer = 1 To 12
                Select Case x
                    'TONO
                    Case 1, 12, 13 : R = "FF"
                    Case 2, 11, 14 : R = "CC"
                    Case 3, 10, 15 : R = "99"
                    Case 4, 9, 16 : R = "66"
                    Case 5, 8, 17 : R = "33"
                    Case 6, 7, 18 : R = "00"
                End Select
                Select Case y
                    Case 6, 7 : G = "FF"
                    Case 5, 8 : G = "CC"
                    Case 4, 9 : G = "99"
                    Case 3, 10 : G = "66"
                    Case 2, 11 : G = "33"
                    Case 1, 12 : G = "00"
                End Select
                ' The left six columns take the bright blue steps (FF, CC, 99) and the right six
                ' take the dark ones (66, 33, 00). Which step applies depends on the block of six
                ' rows.
                If y <= 6 Then
                    Select Case x
                        Case 1 To 6 : b = "FF"
                        Case 7 To 12 : b = "CC"
                        Case 13 To 18 : b = "99"
                    End Select
                ElseIf y > 6 Then
                    Select Case x
                        Case 1 To 6 : b = "66"
                        Case 7 To 12 : b = "33"
                        Case 13 To 18 : b = "00"
                    End Select
                End If
                color = "#" & R & G & b
                pallet_colors((x - 1) * 12 + y)._name = color
                pallet_colors((x - 1) * 12 + y).Color = System.Drawing.ColorTranslator.FromHtml(color)
                pallet_colors((x - 1) * 12 + y)._x = y
                pallet_colors((x - 1) * 12 + y)._y = x
            Next
        Next
    End Sub

    ''' <summary>
    ''' Compares full ARGB values, so alpha must match as well. The first matching index from 1 to
    ''' 216 is returned, or 0 if none matches. Before loading, every slot is an empty color with
    ''' ARGB 0.
    ''' </summary>
    Public Function color_in_pallet(ByVal e As Color) As Integer
        For i As Integer = 1 To 216
            Dim c As Integer = pallet_colors(i).Color.ToArgb
            If c.ToString = e.ToArgb.ToString Then
                Return i
            End If
        Next
        Return 0
    End Function
    ''' <summary>
    ''' startColor is set before the dialog opens. selectedColor is returned only when the dialog
    ''' ends with OK, and any other result returns startColor. Using disposes the form even when
    ''' returning from inside the block.
    ''' </summary>
    Public Function ShowColorPic(ByVal color As Color) As Color
        startColor = color
        Using c As New ColorPickerForm
            If c.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Return selectedColor
            End If
        End Using
        Return startColor
    End Function


    ''' <summary>
    ''' Pads with leading zeros to the given length, so 7 becomes "07". Longer numbers are returned
    ''' unchanged because PadLeft never truncates.
    ''' </summary>
    Public Function NumberSTR(ByVal Number As Integer, Optional ByVal Lenght As Integer = 2) As String
        Dim Cadena As String
        Cadena = Number.ToString()
        Return Number.ToString.PadLeft(Lenght, "0"c)
    End Function

    ''' <summary>
    ''' Returns the characters before the first space, hyphen or line feed: "12 - Juan" gives "12".
    ''' Empty or all-space input returns Nothing. Input that starts with a space returns "".
    ''' </summary>
    Public Function LoadID(ByVal Cadena As String) As String
        Dim l As Integer
        Dim sPalabra As String = ""
        On Error Resume Next
        If Len(Trim(Cadena)) = 0 Then LoadID = vbNullString : Exit Function
        For l = 1 To Len(Cadena)
            If Mid(Cadena, l, 1) <> " " And Mid(Cadena, l, 1) <> "-" _
                And Mid(Cadena, l, 1) <> vbLf Then
                sPalabra = sPalabra & Mid(Cadena, l, 1)
            Else
                LoadID = sPalabra : Exit Function
            End If
        Next
        LoadID = sPalabra
    End Function

    ''' <summary>
    ''' Walks backward to the last hyphen and returns the trimmed text after it: "12 - Juan" gives
    ''' "Juan". With no hyphen, the whole string is returned trimmed.
    ''' </summary>
    Public Function LoadText(ByVal Cadena As String) As String
        Dim l As Integer
        Dim sPalabra As String = ""
        For l = Len(Cadena) To 1 Step -1
            If Mid(Cadena, l, 1) <> "-" Then
                sPalabra = Mid(Cadena, l, 1) + sPalabra
            Else
                LoadText = Trim(sPalabra) : Exit Function
            End If
        Next
        LoadText = Trim(sPalabra)
    End Function
    ''' <summary>
    ''' Months outside 1 to 12 return Nothing. The short name for September is "Set".
    ''' </summary>
    Public Function MonthName(ByVal Month As Integer, Optional ByVal bComplete As Boolean = False) As String

        If bComplete Then
            Select Case Month
                Case 1 : Return "Enero"
                Case 2 : Return "Febrero"
                Case 3 : Return "Marzo"
                Case 4 : Return "Abril"
                Case 5 : Return "Mayo"
                Case 6 : Return "Junio"
                Case 7 : Return "Julio"
                Case 8 : Return "Agosto"
                Case 9 : Return "Septiembre"
                Case 10 : Return "Octubre"
                Case 11 : Return "Noviembre"
                Case 12 : Return "Diciembre"
                Case Else : Return vbNullString
            End Select
        Else
            Select Case Month
                Case 1 : Return "Ene"
                Case 2 : Return "Feb"
                Case 3 : Return "Mar"
                Case 4 : Return "Abr"
                Case 5 : Return "May"
                Case 6 : Return "Jun"
                Case 7 : Return "Jul"
                Case 8 : Return "Ago"
                Case 9 : Return "Set"
                Case 10 : Return "Oct"
                Case 11 : Return "Nov"
                Case 12 : Return "Dic"
                Case Else : Return vbNullString
            End Select
        End If

    End Function

    ''' <summary>
    ''' Passing -1 for both limits asks Windows to trim the process working set as far as it can.
    ''' </summary>
    Private Declare Auto Function SetProcessWorkingSetSize Lib "kernel32.dll" Alias "SetProcessWorkingSetSize" (ByVal procHandle As IntPtr, ByVal min As Int32, ByVal max As Int32) As Boolean
    ''' <summary>
    ''' Collection runs first so that the trim below can release memory the collector has just
    ''' freed. Any exception is swallowed, apart from pumping messages.
    ''' </summary>
    Public Sub ReleaseMemmory()
        Try

            GC.Collect()
            Application.DoEvents()
            ReleaseUnusedMemory()
            Application.DoEvents()
            System.Threading.Thread.Sleep(1)
        Catch ex As Exception
            Application.DoEvents()
        End Try
    End Sub

    Public Sub ReleaseUnusedMemory()
        Try

            ' Waits for finalizers queued by the preceding collection, so the memory they hold is
            ' freed before the working set is trimmed.
            System.GC.WaitForPendingFinalizers()
            SetProcessWorkingSetSize(System.Diagnostics.Process.GetCurrentProcess().Handle, -1, -1)


        Catch ex As Exception

        End Try
    End Sub

End Module
