Imports System.IO
Imports System.Linq
Imports System.Reflection

''' <summary>
''' Starts MainForm as Sub Main does, with a picture the tests write, and works it as a user's
''' clicks would.
''' </summary>
Module Harness

    Public ReadOnly Red As Color = Color.FromArgb(200, 40, 40)
    Public ReadOnly Blue As Color = Color.FromArgb(40, 40, 200)
    Public ReadOnly Green As Color = Color.FromArgb(40, 160, 40)
    ''' <summary>40 x 30: a green band over the top 5 rows, red left and blue right below it.</summary>
    Public ReadOnly PicturePath As String = WritePicture()

    Private Function WritePicture() As String
        Dim picture As New Bitmap(40, 30)
        For y As Integer = 0 To 29
            For x As Integer = 0 To 39
                picture.SetPixel(x, y, If(y < 5, Green, If(x < 20, Red, Blue)))
            Next
        Next
        Dim file As String = Path.Combine(Path.GetTempPath(), "viewer-test.png")
        picture.Save(file, Imaging.ImageFormat.Png)
        Return file
    End Function

    Function StartForm(Optional ByVal withPicture As Boolean = True) As MainForm
        My.MySettings.Default.Reset()
        AppState.SourceBitmap = Nothing
        AppState.CurrentToolMode = AppState.ToolMode.SingleView
        AppState.IsHFlipped = False : AppState.IsVFlipped = False
        AppState.ZoomFactor = 1 : AppState.RotationAngle = 0
        AppState.ContrastAmount = 0 : AppState.GammaAmount = 1 : AppState.ContrastThreshold = 1 : AppState.ManualThreshold = 0.5!
        AppState.TonalEnabled = False : AppState.ContrastCurveEnabled = False : AppState.EffectLevel = 1
        Dim form As MainForm = Program.CreateMainForm(If(withPicture, {PicturePath}, New String() {}))
        form.Show()
        Application.DoEvents()
        Return form
    End Function

    ''' <summary>Calls a method that is not public, such as a control's OnMouseDown.</summary>
    Function Run(ByVal target As Object, ByVal name As String, ParamArray args() As Object) As Object
        Return target.GetType().GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, args)
    End Function

    Function Field(ByVal target As Object, ByVal name As String) As Object
        Return target.GetType().GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(target)
    End Function

    Function Slots(ByVal form As MainForm) As ItemSlot()
        Return CType(Field(form, "itemSlots"), ItemSlot())
    End Function

    Function Mouse(ByVal button As MouseButtons, Optional ByVal x As Integer = 0, Optional ByVal y As Integer = 0) As MouseEventArgs
        Return New MouseEventArgs(button, 1, x, y, 0)
    End Function

    ''' <summary>The canvas pixel that shows the picture's pixel (x, y).</summary>
    Function CanvasAt(ByVal x As Integer, ByVal y As Integer) As Color
        Return AppState.CanvasImage.GetPixel(x - AppState.RotationOffset.X, y - AppState.RotationOffset.Y)
    End Function

    ''' <summary>Runs action on the next modal dialog, from within its modal loop.</summary>
    Sub OnDialog(ByVal action As Action(Of Form))
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   Dim dialog As Form = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.Modal)
                                   If dialog Is Nothing Then Exit Sub
                                   timer.Dispose()
                                   action(dialog)
                               End Sub
        timer.Start()
    End Sub

    Sub ClickButton(ByVal dialog As Form, ByVal text As String)
        dialog.Controls.OfType(Of Button).First(Function(b) b.Text = text).PerformClick()
    End Sub

    Function MakeFolders(ParamArray names() As String) As String()
        Dim root As String = Path.Combine(Path.GetTempPath(), "viewer-test-" & Guid.NewGuid().ToString("N"))
        Return names.Select(Function(name) Directory.CreateDirectory(Path.Combine(root, name, "inner")).Parent.FullName).ToArray()
    End Function

End Module
