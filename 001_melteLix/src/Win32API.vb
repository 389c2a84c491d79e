Namespace Global.dormevan

    ''' <summary>
    ''' Window helpers with the Win32 names the controls use to paint over their own borders,
    ''' written on managed calls so that they work where user32 is not at hand (Mono). The
    ''' project imports the namespace dormevan, so melteLix writes Win32API.X as well as
    ''' dormevan.Win32API.X.
    ''' </summary>
    Public NotInheritable Class Win32API

        Public Structure RECT
            Public Left As Integer
            Public Top As Integer
            Public Right As Integer
            Public Bottom As Integer
        End Structure

        ' Graphics behind each device context handed out by GetWindowDC, until ReleaseDC.
        Private Shared ReadOnly mGraphics As New Dictionary(Of IntPtr, Graphics)

        ''' <summary>
        ''' Screen rectangle of the area that GetWindowDC paints on for the control whose handle is
        ''' hWnd: a device context from a window handle covers the client area, so the callers'
        ''' frame of this size lies along the client edges. An unknown handle gives an empty
        ''' rectangle and False.
        ''' </summary>
        Public Shared Function GetWindowRect(ByVal hWnd As IntPtr, ByRef lpRect As RECT) As Boolean
            Dim ctl As Control = Control.FromHandle(hWnd)
            If ctl Is Nothing Then
                lpRect = New RECT
                Return False
            End If
            Dim r As Rectangle = ctl.RectangleToScreen(ctl.ClientRectangle)
            lpRect.Left = r.Left
            lpRect.Top = r.Top
            lpRect.Right = r.Right
            lpRect.Bottom = r.Bottom
            Return True
        End Function

        ''' <summary>
        ''' Device context for drawing on the window hWnd; it must be given back with ReleaseDC.
        ''' </summary>
        Public Shared Function GetWindowDC(ByVal hWnd As IntPtr) As IntPtr
            Dim g As Graphics = Graphics.FromHwnd(hWnd)
            Dim hdc As IntPtr = g.GetHdc()
            SyncLock mGraphics
                mGraphics(hdc) = g
            End SyncLock
            Return hdc
        End Function

        ''' <summary>
        ''' Gives back a device context from GetWindowDC: 1 when it was released, 0 when it was not
        ''' one of them.
        ''' </summary>
        Public Shared Function ReleaseDC(ByVal hWnd As IntPtr, ByVal hDC As IntPtr) As Integer
            Dim g As Graphics = Nothing
            SyncLock mGraphics
                If Not mGraphics.TryGetValue(hDC, g) Then Return 0
                mGraphics.Remove(hDC)
            End SyncLock
            g.ReleaseHdc(hDC)
            g.Dispose()
            Return 1
        End Function

        ''' <summary>
        ''' Handle of the child window of hWnd with the id nIDDlgItem. Only managed child controls
        ''' can be found, matched by their handle value as id; the edit part of a combo box (id
        ''' 1001) is no managed control, so it gives IntPtr.Zero, and the combo box then keeps the
        ''' edit part's own look.
        ''' </summary>
        Public Shared Function GetDlgItem(ByVal hWnd As IntPtr, ByVal nIDDlgItem As Integer) As IntPtr
            Dim ctl As Control = Control.FromHandle(hWnd)
            If ctl IsNot Nothing Then
                For Each child As Control In ctl.Controls
                    If child.IsHandleCreated AndAlso child.Handle.ToInt64() = nIDDlgItem Then Return child.Handle
                Next
            End If
            Return IntPtr.Zero
        End Function

    End Class

End Namespace
