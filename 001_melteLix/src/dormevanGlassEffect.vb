Imports System.Runtime.InteropServices

''' <summary>
''' Extends the Windows glass frame (Desktop Window Manager) into the client area of a form by
''' TopBarSize, BottomBarSize, LeftBarSize and RightBarSize pixels. GlassEnabled reports whether
''' the system composes with glass; it is False where there is no DWM (before Windows Vista, or
''' any other system), and then ShowEffect does nothing. After ShowEffect the form's messages are
''' watched, and GlassEffectEnabled is raised when composition is switched on again, so the
''' effect can be shown anew.
''' </summary>
Public Class dormevanGlassEffect
    Inherits NativeWindow

    Private Const WM_DWMCOMPOSITIONCHANGED As Integer = &H31E

    <StructLayout(LayoutKind.Sequential)> _
    Private Structure MARGINS
        Public Left, Right, Top, Bottom As Integer
    End Structure

    Private Declare Function DwmIsCompositionEnabled Lib "dwmapi.dll" (ByRef enabled As Boolean) As Integer
    Private Declare Function DwmExtendFrameIntoClientArea Lib "dwmapi.dll" (ByVal hWnd As IntPtr, ByRef margins As MARGINS) As Integer

    Public Event GlassEffectEnabled(ByVal sender As Object, ByVal e As EventArgs)

    Private _Form As Form
    Public TopBarSize As Integer = 0
    Public BottomBarSize As Integer = 0
    Public LeftBarSize As Integer = 0
    Public RightBarSize As Integer = 0

    Public Shared ReadOnly Property GlassEnabled() As Boolean
        Get
            If Environment.OSVersion.Platform <> PlatformID.Win32NT OrElse Environment.OSVersion.Version.Major < 6 Then Return False
            Dim enabled As Boolean = False
            Try
                DwmIsCompositionEnabled(enabled)
            Catch ex As Exception
                ' No dwmapi (DllNotFoundException / EntryPointNotFoundException): no glass.
                Return False
            End Try
            Return enabled
        End Get
    End Property

    ''' <summary>
    ''' Glass shows where the form paints black, so the bars are painted black and the given
    ''' controls (which sit on the bars) get a transparent background.
    ''' </summary>
    Public Sub ShowEffect(ByVal form As Form, ByVal ParamArray controls() As Control)
        If Not GlassEnabled Then Return
        Dim m As New MARGINS
        m.Left = LeftBarSize
        m.Right = RightBarSize
        m.Top = TopBarSize
        m.Bottom = BottomBarSize
        DwmExtendFrameIntoClientArea(form.Handle, m)
        For Each c As Control In controls
            c.BackColor = Color.Transparent
        Next
        If _Form IsNot form Then
            If _Form IsNot Nothing Then RemoveHandler _Form.Paint, AddressOf form_Paint
            _Form = form
            AddHandler form.Paint, AddressOf form_Paint
            ReleaseHandle()
            AssignHandle(form.Handle)
        End If
        form.Invalidate()
    End Sub

    Private Sub form_Paint(ByVal sender As Object, ByVal e As PaintEventArgs)
        If Not GlassEnabled Then Return
        Dim r As Rectangle = _Form.ClientRectangle
        e.Graphics.FillRectangle(Brushes.Black, 0, 0, r.Width, TopBarSize)
        e.Graphics.FillRectangle(Brushes.Black, 0, r.Height - BottomBarSize, r.Width, BottomBarSize)
        e.Graphics.FillRectangle(Brushes.Black, 0, 0, LeftBarSize, r.Height)
        e.Graphics.FillRectangle(Brushes.Black, r.Width - RightBarSize, 0, RightBarSize, r.Height)
    End Sub

    Protected Overrides Sub WndProc(ByRef m As Message)
        MyBase.WndProc(m)
        If m.Msg = WM_DWMCOMPOSITIONCHANGED AndAlso GlassEnabled Then RaiseEvent GlassEffectEnabled(Me, EventArgs.Empty)
    End Sub

End Class
