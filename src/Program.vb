Module Program

    ''' <summary>
    ''' Shows the main window; a first argument names a picture to show in it.
    ''' </summary>
    <STAThread()>
    Sub Main(ByVal args() As String)
        Application.EnableVisualStyles()
        Application.Run(CreateMainForm(args))
    End Sub

    Function CreateMainForm(ByVal args() As String) As MainForm
        If args.Length > 0 Then
            AppState.CurrentFilePath = args(0)
            AppState.SourceBitmap = New Bitmap(args(0))
        End If
        Return New MainForm
    End Function

End Module
