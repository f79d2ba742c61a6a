Imports System.Linq

Public Class ViewTests

    <Fact>
    Public Sub StatusStripShowsTheAdjustmentsAfterARepaint()
        Using form As MainForm = StartForm()
            AppState.RotationAngle = -12.5! : AppState.ZoomFactor = 0.5! : AppState.GammaAmount = 1.5! : AppState.ManualThreshold = 0.25!
            form.MainPictureBox.Refresh()
            Application.DoEvents()
            Assert.StartsWith("12.5", form.RotationStatusLabel.Text)
            Assert.Equal("50", form.ZoomStatusLabel.Text)
            Assert.Equal("50", form.GammaStatusLabel.Text)
            Assert.Equal("25", form.ManualThresholdStatusLabel.Text)
        End Using
    End Sub

    <Fact>
    Public Sub DraggingPansAndAMiddlePressShowsAwoUntilReleased()
        Using form As MainForm = StartForm()
            Dim start As Point = CType(Field(form, "imageOffset"), Point)
            Run(form.MainPictureBox, "OnMouseDown", Mouse(MouseButtons.Left, 50, 50))
            Run(form.MainPictureBox, "OnMouseMove", Mouse(MouseButtons.Left, 70, 60))
            Run(form.MainPictureBox, "OnMouseUp", Mouse(MouseButtons.Left, 70, 60))
            Assert.Equal(New Point(start.X + 20, start.Y + 10), Field(form, "imageOffset"))

            Dim modeWhileHeld As AppState.ToolMode
            Dim release As New Timer With {.Interval = 100}
            AddHandler release.Tick, Sub()
                                         release.Stop()
                                         modeWhileHeld = AppState.CurrentToolMode
                                         Run(form.MainPictureBox, "OnMouseUp", Mouse(MouseButtons.Middle))
                                     End Sub
            release.Start()
            Run(form.MainPictureBox, "OnMouseDown", Mouse(MouseButtons.Middle))
            Assert.Equal(AppState.ToolMode.Awo, modeWhileHeld)
            Assert.Equal(AppState.ToolMode.SingleView, AppState.CurrentToolMode)
        End Using
    End Sub

    <Fact>
    Public Sub CenterButtonLaysOutTheViewModesAndTheComparisonShowsTheUnprocessedPicture()
        Using form As MainForm = StartForm()
            AppState.TonalEnabled = True
            Run(form.CenterButton, "OnMouseDown", Mouse(MouseButtons.Left))
            Assert.Equal(AppState.ToolMode.AboveBelow, AppState.CurrentToolMode)
            Assert.True(form.ThumbViewPictureBox.Visible)
            Assert.False(form.BigPictureBox.Visible)
            Assert.True(form.ThumbViewPictureBox.Top > form.MainPictureBox.Bottom)
            Assert.Equal(form.MainPictureBox.Size, form.ThumbViewPictureBox.Size)

            Run(form, "ApplyEffects", New RefreshFlags)
            Dim shown As New Bitmap(form.ThumbViewPictureBox.Width, form.ThumbViewPictureBox.Height)
            form.ThumbViewPictureBox.DrawToBitmap(shown, New Rectangle(Point.Empty, shown.Size))
            Assert.Equal(Red.ToArgb(), shown.GetPixel(2, 10).ToArgb())
            Dim processed As Color = CanvasAt(2, 10)
            Assert.True(processed.R = processed.G AndAlso processed.G = processed.B)

            Run(form.CenterButton, "OnMouseDown", Mouse(MouseButtons.Right))
            Assert.Equal(AppState.ToolMode.SideBySide, AppState.CurrentToolMode)
            Assert.True(form.BigPictureBox.Visible)
            Assert.False(form.ThumbViewPictureBox.Visible)
            Assert.True(form.BigPictureBox.Left > form.MainPictureBox.Right)
            Assert.Equal(form.MainPictureBox.Size, form.BigPictureBox.Size)

            Run(form.CenterButton, "OnMouseDown", Mouse(MouseButtons.Middle))
            Assert.Equal(AppState.ToolMode.SingleView, AppState.CurrentToolMode)
            Assert.False(form.BigPictureBox.Visible Or form.ThumbViewPictureBox.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub DraggingTheSplitterSnapsToTheNarrowOrTheWidePanel()
        Using form As MainForm = StartForm()
            Dim styles = Function() form.MainToolStrip.Items.Cast(Of ToolStripItem).Select(Function(item) item.DisplayStyle).Distinct().ToArray()
            form.MainSplitContainer.SplitterDistance = 20
            Assert.Equal(25, form.MainSplitContainer.SplitterDistance)
            Assert.Equal({ToolStripItemDisplayStyle.Image}, styles())
            form.MainSplitContainer.SplitterDistance = 28
            Assert.InRange(form.MainSplitContainer.SplitterDistance, 26, 29)
            form.MainSplitContainer.SplitterDistance = 60
            Assert.Equal(form.expandedPanelWidth, form.MainSplitContainer.SplitterDistance)
            Assert.Equal({ToolStripItemDisplayStyle.ImageAndText}, styles())

            ' Narrowing the panel widens the grid box in grid mode and the ruler box otherwise,
            ' each by its share of the width given up.
            AppState.CurrentToolMode = AppState.ToolMode.GridMaster
            Dim gridWidth As Integer = form.GridPictureBox.Width
            form.MainSplitContainer.SplitterDistance = 20
            Assert.Equal(gridWidth + form.expandedPanelWidth - 25, form.GridPictureBox.Width)
            form.MainSplitContainer.SplitterDistance = 60
            AppState.CurrentToolMode = AppState.ToolMode.Ruler
            Dim rulerWidth As Integer = form.RulerPictureBox.Width
            form.MainSplitContainer.SplitterDistance = 20
            Assert.Equal(CInt(rulerWidth + (form.expandedPanelWidth - 25) / 2), form.RulerPictureBox.Width)
        End Using
    End Sub

    <Fact>
    Public Sub HoldingConfigOverASecondResetsEveryAdjustment()
        Using form As MainForm = StartForm()
            AppState.IsHFlipped = True : AppState.IsVFlipped = True : AppState.RotationAngle = 30
            AppState.ContrastAmount = 0.5! : AppState.GammaAmount = 2 : AppState.ContrastThreshold = 2 : AppState.ManualThreshold = 0.3!
            Run(form, "ApplyEffects", New RefreshFlags)
            Run(form.ConfigButton, "OnMouseDown", Mouse(MouseButtons.Left))
            Assert.False(AppState.IsHFlipped Or AppState.IsVFlipped)
            Assert.Equal({0!, 1!, 1!, 0.5!, 0!}, {AppState.ContrastAmount, AppState.GammaAmount, AppState.ContrastThreshold, AppState.ManualThreshold, AppState.RotationAngle})
            Assert.Equal(Red.ToArgb(), CanvasAt(2, 10).ToArgb())
        End Using
    End Sub

    <Fact>
    Public Sub HomeLaysTheSlotsOutAndPutsThePictureBackAtItsStart()
        Using form As MainForm = StartForm()
            Run(form.MainPictureBox, "OnMouseDown", Mouse(MouseButtons.Left, 50, 50))
            Run(form.MainPictureBox, "OnMouseMove", Mouse(MouseButtons.Left, 90, 90))
            Run(form.MainPictureBox, "OnMouseUp", Mouse(MouseButtons.Left, 90, 90))
            AppState.Folders(2) = "" : AppState.FolderCount = 2
            form.HomeButton.PerformClick()
            Assert.Equal(AppState.RotationOffset, Field(form, "imageOffset"))
            Assert.True(Slots(form)(2).Visible)
            Assert.False(Slots(form)(3).Visible)
            Assert.True(Slots(form)(2).Left > Slots(form)(1).Left)
        End Using
    End Sub

    <Fact>
    Public Sub EnlargementAndReductionEachRunOnce()
        Using form As MainForm = StartForm()
            Dim side As Integer = AppState.DisplayImage.Width
            AppState.ZoomFactor = 2
            Run(form, "ApplyEffects", New RefreshFlags)
            Assert.Equal(side * 2, AppState.CanvasImage.Width)
            AppState.ZoomFactor = 0.5! : AppState.RotationAngle = 45
            Run(form, "ApplyEffects", New RefreshFlags)
            Assert.Equal(CInt(side * 0.5), AppState.CanvasImage.Width)
        End Using
    End Sub

    <Fact>
    Public Sub SettingsNotKeptGoBackToNeutral()
        Using form As MainForm = StartForm()
            AppState.ZoomFactor = 2 : AppState.RotationAngle = 45 : AppState.ManualThreshold = 0.3! : AppState.ContrastAmount = 0.5! : AppState.GammaAmount = 2
            Run(form, "ApplyEffects", New RefreshFlags With {.KeepZoom = False, .KeepRotation = False, .KeepManualThreshold = False, .KeepContrastAmount = False})
            Assert.Equal({1!, 0!, 0.5!, 0!, 2!}, {AppState.ZoomFactor, AppState.RotationAngle, AppState.ManualThreshold, AppState.ContrastAmount, AppState.GammaAmount})
            Assert.Equal(AppState.DisplayImage.Size, AppState.CanvasImage.Size)
        End Using
    End Sub

    <Fact>
    Public Sub FlipsMirrorThePicture()
        Using form As MainForm = StartForm()
            AppState.IsHFlipped = True
            Run(form, "ApplyEffects", New RefreshFlags)
            Assert.Equal(Blue.ToArgb(), CanvasAt(2, 10).ToArgb())
            AppState.IsHFlipped = False : AppState.IsVFlipped = True
            Run(form, "ApplyEffects", New RefreshFlags)
            Assert.Equal(Red.ToArgb(), CanvasAt(2, 2).ToArgb())
            AppState.IsHFlipped = True
            Run(form, "ApplyEffects", New RefreshFlags)
            Assert.Equal(Blue.ToArgb(), CanvasAt(2, 2).ToArgb())
        End Using
    End Sub

    <Fact>
    Public Sub RotationTurnsAboutTheCentreAndFillsTheCorners()
        Using form As MainForm = StartForm()
            AppState.RotationAngle = 180
            Run(form, "ApplyEffects", New RefreshFlags)
            Dim side As Integer = AppState.CanvasImage.Width
            Assert.Equal(AppState.EmptyColor.ToArgb(), AppState.CanvasImage.GetPixel(0, 0).ToArgb())
            Assert.Equal(Green.ToArgb(), AppState.CanvasImage.GetPixel(side \ 2, side \ 2 + 12).ToArgb())
            AppState.RotationAngle = 45
            Run(form, "ApplyEffects", New RefreshFlags)
            Assert.Equal(AppState.EmptyColor.ToArgb(), AppState.CanvasImage.GetPixel(0, 0).ToArgb())
        End Using
    End Sub

    <Fact>
    Public Sub TonalEffectsChangeThePictureAsNamed()
        Using form As MainForm = StartForm()
            AppState.ContrastAmount = -1
            Run(form, "ApplyEffects", New RefreshFlags)
            Assert.Equal(Color.FromArgb(128, 128, 128).ToArgb(), CanvasAt(2, 10).ToArgb())
            AppState.ContrastAmount = 0 : AppState.ManualThreshold = 0.4!
            Run(form, "ApplyEffects", New RefreshFlags)
            Assert.Equal({Color.Black.ToArgb(), Color.White.ToArgb()}, {CanvasAt(2, 10).ToArgb(), CanvasAt(2, 2).ToArgb()})
            AppState.ManualThreshold = 0.5! : AppState.ContrastCurveEnabled = True
            Run(form, "ApplyEffects", New RefreshFlags)
            Assert.True(CanvasAt(2, 10).R > Red.R AndAlso CanvasAt(2, 10).G < Red.G)
            Assert.Equal(AppState.EmptyColor.ToArgb(), AppState.CanvasImage.GetPixel(0, 0).ToArgb())
        End Using
    End Sub

End Class
