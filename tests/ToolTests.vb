Imports System.IO
Imports System.Linq
Imports System.Reflection

Public Class ToolTests

    <Fact>
    Public Sub PinFlipsTheSettingTheIconAndTopmost()
        Using form As MainForm = StartForm()
            Dim plain As Color = CType(form.PinButton.Image, Bitmap).GetPixel(5, 5)
            Run(form.PinButton, "OnMouseDown", Mouse(MouseButtons.Left))
            Assert.True(form.TopMost)
            Assert.NotEqual(plain, CType(form.PinButton.Image, Bitmap).GetPixel(5, 5))
            My.MySettings.Default.Reload()
            Assert.True(My.MySettings.Default.PinnedToTop)
            Run(form.PinButton, "OnMouseDown", Mouse(MouseButtons.Left))
            Assert.False(form.TopMost)
            Assert.False(My.MySettings.Default.PinnedToTop)
        End Using
    End Sub

    <Fact>
    Public Sub ViewerButtonOffersTheInstallAndItsMiddleClickClosesTheMagnifier()
        Using form As MainForm = StartForm()
            Dim offered As Boolean = False
            OnDialog(Sub(dialog)
                         offered = True
                         ClickButton(dialog, "No")
                     End Sub)
            Run(form.ThumbButton, "OnMouseDown", Mouse(MouseButtons.Left))
            Assert.True(offered)
            Assert.True(form.ThumbButton.Enabled)

            Process.Start(AppState.MagnifierPath)
            Threading.Thread.Sleep(300)
            Assert.True(AppState.IsMagnifierOpen())
            Run(form.ThumbButton, "OnMouseDown", Mouse(MouseButtons.Middle))
            Assert.False(AppState.IsMagnifierOpen())
        End Using
    End Sub

    <Fact>
    Public Sub MagnifierButtonStartsAndClosesTheMagnifier()
        Using form As MainForm = StartForm()
            Run(form.MagnifierButton, "OnMouseDown", Mouse(MouseButtons.Left))
            Assert.True(AppState.IsMagnifierOpen())
            Run(form.MagnifierButton, "OnMouseDown", Mouse(MouseButtons.Left))
            Assert.False(AppState.IsMagnifierOpen())
        End Using
    End Sub

    ''' <summary>The image on the clipboard: Mono's X11 clipboard keeps it but does not hand it back.</summary>
    Private Shared Function ClipboardImage() As Bitmap
        Dim x11 As Type = GetType(Form).Assembly.GetType("System.Windows.Forms.XplatUIX11")
        Dim data As Object = x11.GetField("Clipboard", BindingFlags.NonPublic Or BindingFlags.Static).GetValue(Nothing)
        Return CType(data.GetType().GetField("image_source", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(data), Bitmap)
    End Function

    <Fact>
    Public Sub CopyPutsThePictureCroppedToItsFrameOnTheClipboard()
        Using form As MainForm = StartForm()
            Run(form.CopyButton, "OnMouseDown", Mouse(MouseButtons.Left))
            Dim copied As Bitmap = ClipboardImage()
            Assert.Equal(New Size(40, 30), copied.Size)
            Assert.Equal(Red.ToArgb(), copied.GetPixel(2, 10).ToArgb())

            AppState.RotationAngle = 45
            Run(form, "ApplyEffects", New RefreshFlags)
            Run(form.CopyButton, "OnMouseDown", Mouse(MouseButtons.Left))
            Assert.Equal(0, ClipboardImage().GetPixel(0, 0).A)
        End Using
    End Sub

    Private Shared shownFilter As String

    ''' <summary>Types the name into the open save dialog and presses Save; next handles the dialog that follows.</summary>
    Private Shared Sub SaveAs(ByVal name As String, ByVal [next] As Action(Of Form))
        OnDialog(Sub(dialog)
                     shownFilter = dialog.Controls.OfType(Of ComboBox).First().Text
                     dialog.Controls.OfType(Of ComboBox).First(Function(box) box.Text = "viewer-test").Text = name
                     OnDialog([next])
                     ClickButton(dialog, "Save")
                 End Sub)
    End Sub

    <Fact>
    Public Sub SaveStartsWithThePictureFilterAndWritesAGreyPictureWithoutItsExtension()
        Dim folder As String = MakeFolders("saved")(0)
        Using form As MainForm = StartForm()
            AppState.TonalEnabled = True
            Run(form, "ApplyEffects", New RefreshFlags)
            SaveAs(Path.Combine(folder, "out"), Sub(warning) ClickButton(warning, "Yes"))
            Run(form.SaveButton, "OnMouseDown", Mouse(MouseButtons.Left))
            Assert.Equal("PNG (*.png)", shownFilter)
            Assert.Equal("BM", Text.Encoding.ASCII.GetString(File.ReadAllBytes(Path.Combine(folder, "out")), 0, 2))
            Assert.Equal(folder, My.MySettings.Default.DefaultSaveDirectory)

            ' An upper-case extension is switched as well, not kept.
            SaveAs(Path.Combine(folder, "up.PNG"), Sub(warning) ClickButton(warning, "Yes"))
            Run(form.SaveButton, "OnMouseDown", Mouse(MouseButtons.Left))
            Assert.True(File.Exists(Path.Combine(folder, "up")))
            Assert.False(File.Exists(Path.Combine(folder, "up.PNG")))

            ' A save that fails says so: the switched name is the folder "inner", not a file.
            Dim told As Boolean = False
            SaveAs(Path.Combine(folder, "inner.png"), Sub(warning)
                                                          OnDialog(Sub(message)
                                                                       told = True
                                                                       ClickButton(message, "OK")
                                                                   End Sub)
                                                          ClickButton(warning, "Yes")
                                                      End Sub)
            Run(form.SaveButton, "OnMouseDown", Mouse(MouseButtons.Left))
            Assert.True(told)
        End Using
    End Sub

    <Fact>
    Public Sub SaveWithAnUnsupportedExtensionWarnsAndWritesNothing()
        Dim folder As String = MakeFolders("saved")(0)
        Using form As MainForm = StartForm()
            Dim warned As Boolean = False
            SaveAs(Path.Combine(folder, "out.xyz"), Sub(warning)
                                                        warned = True
                                                        ClickButton(warning, "OK")
                                                    End Sub)
            Run(form.SaveButton, "OnMouseDown", Mouse(MouseButtons.Left))
            Assert.True(warned)
            Assert.Empty(Directory.GetFiles(folder))
        End Using
    End Sub

    <Fact>
    Public Sub FrameOfARotatedPictureAndTheFiltersAPictureLost()
        Using form As MainForm = StartForm()
            AppState.RotationAngle = 90
            Run(form, "ApplyEffects", New RefreshFlags)
            Dim frame As Rectangle = AppState.GetFrameRect(AppState.CanvasImage)
            Assert.InRange(frame.Width, 30, 31)
            Assert.InRange(frame.Height, 40, 41)

            Dim bd, gs As Boolean
            Dim picture As New Bitmap(4, 4)
            Using g As Graphics = Graphics.FromImage(picture)
                g.Clear(Color.FromArgb(90, 90, 90))
            End Using
            AppState.CheckAppliedFilters(picture, bd, gs)
            Assert.Equal({False, True}, {bd, gs})
            Using g As Graphics = Graphics.FromImage(picture)
                g.Clear(Color.White)
            End Using
            picture.SetPixel(1, 1, Color.Black)
            AppState.CheckAppliedFilters(picture, bd, gs)
            Assert.Equal({True, True}, {bd, gs})
            picture.SetPixel(2, 2, Red)
            AppState.CheckAppliedFilters(picture, bd, gs)
            Assert.Equal({False, False}, {bd, gs})
        End Using
    End Sub

End Class
