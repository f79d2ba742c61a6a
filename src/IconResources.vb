' Blank placeholder images for the tool strip's icons. The pressed pin is filled, so that the
' pin state shows.
Public NotInheritable Class IconResources

    Public Shared Function PrevFrame() As Image
        Return New Bitmap(24, 24)
    End Function

    Public Shared Function ZoomFit() As Image
        Return New Bitmap(24, 24)
    End Function

    Public Shared Function PinToTop() As Image
        Return New Bitmap(24, 24)
    End Function

    Public Shared Function PinToTopPressed() As Image
        Dim pressed As New Bitmap(24, 24)
        Using g As Graphics = Graphics.FromImage(pressed)
            g.Clear(SystemColors.ControlDarkDark)
        End Using
        Return pressed
    End Function

End Class
