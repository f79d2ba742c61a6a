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
        ''' As Windows tells a key's state: the high bit (&amp;H8000) set while it is down. The Ctrl
        ''' key (Keys.ControlKey) is the one asked for.
        ''' </summary>
        Public Shared Function GetKeyState(ByVal key As Integer) As Short
            If key = Keys.ControlKey AndAlso (Control.ModifierKeys And Keys.Control) = Keys.Control Then Return Short.MinValue
            Return 0
        End Function

    End Class

End Class
