' Stand-in for WPF's PresentationFramework assembly, which Mono does not have: it holds the one
' type the program uses, System.Windows.WindowState, with WPF's values.
Namespace System.Windows
    Public Enum WindowState
        Normal = 0
        Minimized = 1
        Maximized = 2
    End Enum
End Namespace
