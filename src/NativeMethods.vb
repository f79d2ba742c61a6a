''' <summary>
''' Window and input calls, done with Windows Forms itself so that they also work where there is
''' no Windows DLL.
''' </summary>
Friend NotInheritable Class NativeMethods

    Public Shared Sub SetTopMost(ByVal handle As Long, ByVal topMost As Boolean)
        Dim window As Form = TryCast(Control.FromHandle(New IntPtr(handle)), Form)
        If window IsNot Nothing Then window.TopMost = topMost
    End Sub

    Friend NotInheritable Class User32

        Public Shared Function GetDpiForWindow(ByVal handle As IntPtr) As Integer
            Using g As Graphics = Control.FromHandle(handle).CreateGraphics()
                Return CInt(g.DpiX)
            End Using
        End Function

        ''' <summary>
        ''' As Windows tells a key's state: the high bit (&amp;H8000) set while it is down. Keys 1, 2
        ''' and 4 are the left, right and middle mouse buttons.
        ''' </summary>
        Public Shared Function GetKeyState(ByVal key As Integer) As Short
            Dim button As MouseButtons = MouseButtons.None
            Select Case key
                Case 1 : button = MouseButtons.Left
                Case 2 : button = MouseButtons.Right
                Case 4 : button = MouseButtons.Middle
            End Select
            If button <> MouseButtons.None AndAlso (Control.MouseButtons And button) = button Then Return Short.MinValue
            Return 0
        End Function

    End Class

End Class
