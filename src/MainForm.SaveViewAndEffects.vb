' Saves the current canvas, cropped back to the image frame, to a file the user picks, choosing
' the System.Drawing encoder by extension and offering a switch to PNG when the applied filters
' leave the image black-and-white or grey. The same partial class also pans and paints the main
' picture box, draws the zoomed and rotated preview, and snaps the side panel open or shut when
' the splitter moves. It rebuilds the canvas by reapplying the kept effects in a fixed order, pads
' the display image to a square before rotation, and fills the status strip labels. AppState holds
' the shared image and effect state: DisplayImage is the source, CanvasImage the rendered result,
' plus zoom, rotation, flips and tonal values. Form fields such as imageOffset, panLockCount,
' fitLockCount and isLayoutUpdating coordinate the mouse and layout handlers.
Imports System.IO
Imports System.Drawing.Imaging
Imports ImageMagick
Imports ImageMagick.Formats

Partial Public NotInheritable Class MainForm
    Inherits Form


#Region "Save and export"

    ''' <summary>
    ''' The suggested name keeps the current file name, inserts a localized suffix before the
    ''' extension, and keeps the same extension. For example, a path ending in photo.png gives photo
    ''' plus the suffix plus .png. Only the name part without its extension goes into the dialog.
    ''' </summary>
    Private Sub SaveImageClick(sender As Object, e As MouseEventArgs) Handles SaveButton.MouseDown
        ' SetTopMost is called with False here and with True at SaveExit. Because cancel, the
        ' declined overwrite and the Catch block all fall through to SaveExit, the pin is restored
        ' on every path.
        If My.Settings.PinnedToTop Then NativeMethods.SetTopMost(CLng(Me.Handle), False)
        Try
            Dim extension As String = Path.GetExtension(AppState.CurrentFilePath)
            Dim suggestedPath As String = Nothing
            ' A file without an extension is given the same extension that the Jpeg case below
            ' matches, so both the suggested name and the preselected filter point to that format.
            If extension.Length = 0 Then
                extension = Localizer.GetString(-1204994331)
                suggestedPath = AppState.CurrentFilePath & Localizer.GetString(-1204953128) & extension
            Else
                suggestedPath = AppState.CurrentFilePath.Remove(AppState.CurrentFilePath.Length - (extension.Length)) & Localizer.GetString(-1204953128) & extension
            End If

            ' Only the parts at even positions from 2 onward are tested, and they are numbered 1,
            ' 2, 3 in order. With parts x|y|a|b|c, part a gets index 1 and part c gets index 2.
            ' Contains is a substring test, so the first matching part wins, and the index stays 0
            ' if nothing matches.
            Dim filterIndex As Integer = 0
            Dim filterParts As String() = AppState.SaveAsExtensions.Split("|"c)
            Dim filterCount As Integer = 0
            For partIndex As Integer = 2 To filterParts.Length - 1 Step 2
                filterCount += 1
                If filterParts(partIndex).Contains(extension) Then
                    filterIndex = filterCount
                    Exit For
                End If
            Next

            ' A remembered directory that no longer exists is replaced by the Desktop and
            ' persisted at once, so the dialog never opens on a missing folder.
            If Directory.Exists(My.Settings.DefaultSaveDirectory) = False Then
                My.Settings.DefaultSaveDirectory = My.Computer.FileSystem.SpecialDirectories.Desktop
                My.Settings.Save()
            End If

            Dim saveDialog As New SaveFileDialog()
            saveDialog.InitialDirectory = My.Settings.DefaultSaveDirectory
            saveDialog.FileName = Path.GetFileNameWithoutExtension(suggestedPath) : saveDialog.Filter = AppState.SaveAsFilter : saveDialog.FilterIndex = filterIndex : saveDialog.RestoreDirectory = True
            If saveDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' DoEvents lets the wait cursor appear before the blocking crop and encode.
                Cursor = Cursors.WaitCursor : Application.DoEvents()
                Dim savePath As String = saveDialog.FileName : Dim saveExtension As String = Path.GetExtension(savePath).ToLower
                ' The cropped bitmap is a new object owned here; it is disposed after the Select
                ' Case, or just before the jump to SaveExit.
                Dim croppedImage As Bitmap = CropToOriginal()
                ' The filter check is skipped when the chosen extension is one of those handled by
                ' the PNG and GIF cases.
                If saveExtension <> Localizer.GetString(-1204994350) AndAlso saveExtension <> Localizer.GetString(-1204994308) Then
                    Dim isBlackAndWhite As Boolean = False : Dim isGrey As Boolean = False
                    ' CheckAppliedFilters fills both flags by reference from the cropped image.
                    AppState.CheckAppliedFilters(croppedImage, isBlackAndWhite, isGrey)
                    If isBlackAndWhite OrElse isGrey Then
                        Dim confirmText As String = Localizer.GetString(-1204953168)
                        ' Each of the three fragment choices below depends on whether both flags
                        ' are set or only one, so the message wording follows the same split.
                        If isBlackAndWhite AndAlso isGrey Then
                            confirmText += Localizer.GetString(-1204953207)
                        ElseIf isBlackAndWhite Then
                            confirmText += Localizer.GetString(-1204953519)
                        Else
                            confirmText += Localizer.GetString(-1204953548)
                        End If
                        confirmText += Localizer.GetString(-1204953573)
                        If isBlackAndWhite AndAlso isGrey Then
                            confirmText += Localizer.GetString(-1204953358)
                        Else
                            confirmText += Localizer.GetString(-1204953371)
                        End If
                        ' Remove(0, 1) drops the leading dot, so ".jpg" appears in the message as
                        ' "jpg".
                        confirmText = confirmText & Localizer.GetString(-1204953398) & saveExtension.Remove(0, 1) & Localizer.GetString(-1204953441)
                        If isBlackAndWhite AndAlso isGrey Then
                            confirmText += Localizer.GetString(-1204953788)
                        Else
                            confirmText += Localizer.GetString(-1204953810)
                        End If
                        ' When SourceTag equals the given localized value, one fragment of the
                        ' finished message is swapped for another.
                        If AppState.SourceTag = Localizer.GetString(-1205008991) Then confirmText = confirmText.Replace(Localizer.GetString(-1204983861), Localizer.GetString(-1204983866))
                        ' Answering Yes replaces the extension on both savePath and saveExtension
                        ' with the one the PNG case matches. For example, scan.jpg becomes scan
                        ' plus that extension, and the Select Case below then takes the PNG
                        ' branch. Answering No keeps the original format.
                        If MessageBox.Show(confirmText, Localizer.GetString(-1204988801), MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.Yes Then
                            savePath = savePath.Remove(savePath.Length - saveExtension.Length) & Localizer.GetString(-1204994350)
                            saveExtension = Localizer.GetString(-1204994350)
                            ' The dialog only checked the name the user typed, so the renamed path
                            ' is checked again here. Declining clears the wait cursor, disposes
                            ' the crop and jumps past the save to SaveExit.
                            If File.Exists(savePath) AndAlso MessageBox.Show(Path.GetFileName(savePath) & Localizer.GetString(-1204953838), Localizer.GetString(-1204953625), MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.No Then
                                Cursor = Cursors.Default : croppedImage.Dispose()
                                GoTo SaveExit
                            End If
                        End If
                    End If
                End If
                ' Each case compares the lowercased extension with a localized string and picks
                ' the matching ImageFormat encoder.
                Select Case saveExtension
                    Case Localizer.GetString(-1204994530) : croppedImage.Save(savePath, ImageFormat.Bmp)
                    Case Localizer.GetString(-1204994549) : croppedImage.Save(savePath, ImageFormat.Emf)
                    Case Localizer.GetString(-1204994560) : croppedImage.Save(savePath, ImageFormat.Exif)
                    Case Localizer.GetString(-1204994308) : croppedImage.Save(savePath, ImageFormat.Gif)
                    Case Localizer.GetString(-1204994327) : croppedImage.Save(savePath, ImageFormat.Icon)
                    Case Localizer.GetString(-1204994331) : croppedImage.Save(savePath, ImageFormat.Jpeg)
                    Case Localizer.GetString(-1204994350)
                        ' Without rotation the crop is written as is. With rotation it is cloned
                        ' to 32bpp ARGB so it can carry alpha. If background transparency is on,
                        ' EmptyColor, the colour ExpandCanvasForRotation clears its padding to,
                        ' becomes transparent.
                        If AppState.RotationAngle = 0 Then
                            croppedImage.Save(savePath, ImageFormat.Png)
                        Else
                            Dim newRect As New Rectangle(0, 0, croppedImage.Width, croppedImage.Height)
                            Dim transparentImage As System.Drawing.Bitmap = croppedImage.Clone(newRect, System.Drawing.Imaging.PixelFormat.Format32bppArgb)
                            If AppState.BackgroundSettings.MakeTransparent = True Then transparentImage.MakeTransparent(AppState.EmptyColor)
                            transparentImage.Save(savePath, ImageFormat.Png) : transparentImage.Dispose()
                        End If
                    Case Localizer.GetString(-1204994353) : croppedImage.Save(savePath, ImageFormat.Tiff)
                    Case Localizer.GetString(-1204994373) : croppedImage.Save(savePath, ImageFormat.Wmf)
                    Case Else
                        ' When the extension is also absent from SupportedExtensions, the user
                        ' gets a beep and a message listing every supported extension, each
                        ' followed by a localized separator.
                        If Not AppState.SupportedExtensions.Contains(saveExtension) Then
                            Beep()
                            Dim notSupportedText As String = Localizer.GetString(-1204953655) & saveExtension & Localizer.GetString(-1204953721)
                            For Each supportedExtension As String In AppState.SupportedExtensions
                                notSupportedText = notSupportedText & supportedExtension & Localizer.GetString(-1204988899)
                            Next
                            MessageBox.Show(notSupportedText, Localizer.GetString(-1204988801), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        End If
                End Select
                croppedImage.Dispose()
                ' The folder of the final path, including a PNG rename, becomes the next default
                ' save directory.
                My.Settings.DefaultSaveDirectory = Path.GetDirectoryName(savePath) : My.Settings.Save()

                Cursor = Cursors.Default
            End If
        Catch ex As Exception
            Cursor = Cursors.Default
            MessageBox.Show(ex.Message, Localizer.GetString(-1204988801), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
SaveExit:
        If My.Settings.PinnedToTop Then NativeMethods.SetTopMost(CLng(Me.Handle), True)
        AppState.FlushMemory()
    End Sub
    ''' <summary>
    ''' Decodes AppState.CurrentFilePath through Magick.NET with DNG read defines: camera and
    ''' automatic white balance on, auto-brightness off. It then writes the image in Magick's
    ''' Thumbnail format at quality 100 without compression to a fixed localized path.
    ''' </summary>
    Private Sub ExportDngPreview(ByVal fileOpen As String)
        Dim readSettings As New MagickReadSettings()
        Dim dngDefines As New DngReadDefines With {
            .UseCameraWhitebalance = True,
            .UseAutoWhitebalance = True,
            .DisableAutoBrightness = True
        }
        readSettings.Defines = dngDefines
        Using image As New MagickImage(AppState.CurrentFilePath, readSettings)
            ' Set the image quality value to 100 when writing the thumbnail
            ' and write it without compression
            image.Quality = 100
            image.Settings.Compression = CompressionMethod.NoCompression
            image.Format = MagickFormat.Thumbnail
            image.Write(Localizer.GetString(-1204954053))
        End Using
    End Sub

#End Region


#Region "Busy state"

    ''' <summary>
    ''' Set on the busy call and read on the following non-busy call, so the two calls must come in
    ''' pairs and in that order. Until the first busy call it is False, so no viewer is relaunched.
    ''' </summary>
    Private wasMagnifierOpen As Boolean
    ''' <summary>
    ''' Raises the form while the settings dialog is open (True), and restores the pin after it (False).
    ''' </summary>
    Private Sub SetBusyState(ByVal busy As Boolean)
        ' Going busy closes the magnifier if it is open and remembers that. Going back relaunches the
        ' viewer only in that case.
        If busy = True Then
            wasMagnifierOpen = AppState.IsMagnifierOpen()
            If wasMagnifierOpen = True Then AppState.CloseMagnifier()
            GetPinButton().Image = IconResources.PinToTopPressed()

            ' Topmost lasts only for BringToFront and one DoEvents pass, then it is cleared.
            ' ApplyPinnedState on the non-busy call restores the user's pin setting.
            NativeMethods.SetTopMost(Me.Handle.ToInt64(), True) : BringToFront() : Application.DoEvents()
            NativeMethods.SetTopMost(Me.Handle.ToInt64(), False)
        ElseIf busy = False Then
            If wasMagnifierOpen = True Then LaunchViewer(LaunchMode.Normal)
            ApplyPinnedState()
        End If
    End Sub

#End Region


#Region "Panning and painting"

    Private Sub PanStart(sender As Object, e As MouseEventArgs) Handles MainPictureBox.MouseDown
        ' The middle button switches to Awo mode and spins in a 20 ms Sleep plus DoEvents loop.
        ' The loop ends when isWaiting is cleared by PanEnd on mouse up or by OnSpinnerTick, and
        ' the previous tool mode and layout are then restored.
        If e.Button = MouseButtons.Middle Then
            Dim previousMode As AppState.ToolMode = AppState.CurrentToolMode
            isWaiting = True : AppState.CurrentToolMode = AppState.ToolMode.Awo : LayoutViewPanels()
            Do While isWaiting = True : System.Threading.Thread.Sleep(20) : Application.DoEvents() : Loop
            isWaiting = False : AppState.CurrentToolMode = previousMode : LayoutViewPanels()
        Else
            ' While either lock count is above zero, the press records dragPoints(1) instead of
            ' panning. Points are stored relative to imageOffset, so a click at (300,200) with
            ' offset (-50,-20) gives (350,220).
            If panLockCount > 0 OrElse fitLockCount > 0 Then
                isPanActive = False : dragPoints(1) = New Point(e.Location.X - imageOffset.X, e.Location.Y - imageOffset.Y)
            Else
                isPanActive = True : dragStart = New Point(e.Location.X - imageOffset.X, e.Location.Y - imageOffset.Y) : Cursor = Cursors.Hand
            End If
        End If
    End Sub
    Private Sub PanEnd(sender As Object, e As MouseEventArgs) Handles MainPictureBox.MouseUp
        isPanActive = False : isWaiting = False
        If panLockCount > 0 OrElse fitLockCount > 0 Then
            ' The release point goes into dragPoints(2), pairing with dragPoints(1) from PanStart
            ' under the same lock condition.
            dragPoints(2) = New Point(e.Location.X - imageOffset.X, e.Location.Y - imageOffset.Y)
        Else
            Cursor = Cursors.Default
        End If
    End Sub
    Private Sub OnSpinnerTick(sender As Object, e As EventArgs)
        isWaiting = False
    End Sub
    Private Sub PanImage(sender As Object, e As MouseEventArgs) Handles MainPictureBox.MouseMove
        ' The new offset is the mouse position minus dragStart, which keeps the grabbed pixel
        ' under the cursor. With dragStart (350,220) and the mouse at (310,230), the offset
        ' becomes (-40,10).
        If isPanDisabled = True Then Exit Sub
        Try
            ' A lock taken in the middle of a drag ends the active pan at once.
            If panLockCount > 0 OrElse fitLockCount > 0 Then
                isPanActive = False : Exit Sub
            End If
            If isPanActive = True Then
                imageOffset = New Point(e.Location.X - dragStart.X, e.Location.Y - dragStart.Y)
                GetMainPictureBox().Invalidate()
            End If
        Catch
        End Try
    End Sub
    Private Sub PaintCanvas(sender As Object, e As PaintEventArgs) Handles MainPictureBox.Paint
        ' While painting is suspended, neither the canvas nor the tool overlay is drawn.
        If isPaintSuspended = False Then
            e.Graphics.DrawImage(AppState.CanvasImage, imageOffset) : RefreshActiveView()
        End If
    End Sub
    Private Sub RefreshActiveView()
        ' Only the Ruler and GridMaster modes have an overlay picture box to repaint; FlushMemory
        ' runs for every mode.
        Select Case AppState.CurrentToolMode
            Case AppState.ToolMode.Ruler : GetRulerPictureBox().Invalidate()
            Case AppState.ToolMode.GridMaster : GetGridPictureBox().Invalidate()
            Case AppState.ToolMode.Awo
            Case AppState.ToolMode.SetHorVertRect
        End Select : AppState.FlushMemory()
    End Sub
    Private Sub PaintPreview(sender As Object, e As PaintEventArgs) Handles BigPictureBox.Paint, ThumbViewPictureBox.Paint
        ' With no zoom and no rotation, DisplayImage is drawn directly. Otherwise it is rotated
        ' first and then scaled, so a 400x300 rotated result at zoom 1.5 is drawn at 600x450. Both
        ' intermediate bitmaps are disposed.
        If AppState.ZoomFactor = 1 AndAlso AppState.RotationAngle = 0 Then
            e.Graphics.DrawImage(AppState.DisplayImage, imageOffset) : Exit Sub
        End If
        Dim previewImage As Bitmap = CType(RotateImage(AppState.DisplayImage, AppState.RotationAngle), Bitmap)
        If AppState.ZoomFactor <> 1 Then
            Dim rotatedBitmap As Bitmap = previewImage
            previewImage = New Bitmap(rotatedBitmap, Convert.ToInt32(rotatedBitmap.Width * (AppState.ZoomFactor)), Convert.ToInt32(rotatedBitmap.Height * (AppState.ZoomFactor))) : rotatedBitmap.Dispose()
        End If
        e.Graphics.DrawImage(previewImage, imageOffset) : previewImage.Dispose() : AppState.FlushMemory()
    End Sub
#End Region


#Region "Splitter"

    Private Sub OnSplitterMoved(sender As Object, e As SplitterEventArgs) Handles MainSplitContainer.SplitterMoved
        ' The static variable keeps the previous window state between calls. The cast relies on
        ' FormWindowState and System.Windows.WindowState sharing numeric values. A change from
        ' Normal to Maximized sets isLayoutUpdating, so the splitter move caused by maximizing is
        ' not snapped here.
        Static lastWindowState As System.Windows.WindowState = System.Windows.WindowState.Maximized
        If Me.WindowState = FormWindowState.Maximized Then If lastWindowState = System.Windows.WindowState.Normal Then isLayoutUpdating = True
        lastWindowState = CType(Me.WindowState, System.Windows.WindowState)
        If isLayoutUpdating = False Then
            isLayoutUpdating = True
            ' A panel 30 pixels or wider snaps open to expandedPanelWidth, and one 25 or narrower
            ' snaps shut to 25; widths from 26 to 29 are left as they are. Setting
            ' SplitterDistance raises SplitterMoved again, and isLayoutUpdating stops that from
            ' re-entering.
            If GetMainSplitContainer().Panel1.Width >= 30 Then
                GetMainSplitContainer().SplitterDistance = expandedPanelWidth : SetPanelExpanded(True, False)
            ElseIf GetMainSplitContainer().Panel1.Width <= 25 Then
                GetMainSplitContainer().SplitterDistance = 25 : SetPanelExpanded(False, False)
            End If
            isLayoutUpdating = False
        End If
    End Sub
    ''' <summary>
    ''' With force True the state is reapplied even when the panel is already in it.
    ''' isLayoutUpdating is held True throughout, so the SplitterDistance changes here are ignored
    ''' by OnSplitterMoved.
    ''' </summary>
    Private Sub SetPanelExpanded(ByVal expand As Boolean, force As Boolean)
        isLayoutUpdating = True

        If expand = True Then
            If force = True OrElse isPanelExpanded = False Then
                isPanelExpanded = True : GetMainSplitContainer().SplitterDistance = expandedPanelWidth
                For Each item As ToolStripItem In GetMainToolStrip().Items
                    item.DisplayStyle = ToolStripItemDisplayStyle.ImageAndText
                Next
            End If
        Else
            If force = True OrElse isPanelExpanded = True Then
                isPanelExpanded = False
                GetMainSplitContainer().SplitterDistance = 25

                ' Collapsing frees expandedPanelWidth minus 25 pixels. In the grid modes the main
                ' and grid boxes each gain the full amount; otherwise the main and ruler boxes
                ' share it. For a width of 200, each grid box gains 175, while the other pair gain
                ' CInt(87.5), which is 88 each.
                If AppState.CurrentToolMode = AppState.ToolMode.GridMaster OrElse AppState.CurrentToolMode = AppState.ToolMode.SetHorVertRect Then
                    GetMainPictureBox().Width = GetMainPictureBox().Width + ((expandedPanelWidth) - 25) : GetGridPictureBox().Width = GetGridPictureBox().Width + ((expandedPanelWidth) - 25)
                Else
                    GetMainPictureBox().Width = CInt(GetMainPictureBox().Width + (((expandedPanelWidth) - 25) / 2)) : GetRulerPictureBox().Width = CInt(GetRulerPictureBox().Width + (((expandedPanelWidth) - 25) / 2))
                End If

                For Each item As ToolStripItem In GetMainToolStrip().Items : item.DisplayStyle = ToolStripItemDisplayStyle.Image : Next
            End If
        End If

        isLayoutUpdating = False

    End Sub

    Private Sub OnPanelTimer(sender As Object, e As EventArgs)
        isHoldWaiting = False
    End Sub

#End Region


#Region "Effects"

    ''' <summary>
    ''' Rebuilds CanvasImage from DisplayImage and reapplies each effect the flags keep, in a fixed
    ''' order. The order is flips, zoom of 1 or more, contrast and gamma, manual threshold, tonal
    ''' filter, contrast curve, preview refresh, rotation, and zoom below 1. Effects that are not
    ''' kept are reset to their neutral values. While either lock count is above zero nothing
    ''' changes, and any exception leaves the steps done so far in place.
    ''' </summary>
    Private Sub ApplyEffects(ByVal flags As RefreshFlags)
        Cursor = Cursors.WaitCursor
        Try

            If panLockCount > 0 OrElse fitLockCount > 0 Then Exit Try

            AppState.CanvasImage = New Bitmap(AppState.DisplayImage)

            ' When both flips are kept and set, they are applied with one FlipBoth call instead of
            ' two separate flips.
            If flags.KeepHFlip AndAlso AppState.IsHFlipped AndAlso flags.KeepVFlip AndAlso AppState.IsVFlipped Then
                FlipBoth()
            Else
                If flags.KeepHFlip AndAlso AppState.IsHFlipped Then FlipHorizontal()
                If flags.KeepVFlip AndAlso AppState.IsVFlipped Then FlipVertical()
            End If

            ' Zoom is split around the other steps: factors of 1 or more are applied before the
            ' tonal steps and rotation, and factors below 1 only after rotation. An unkept zoom is
            ' reset to 1 in whichever branch matches.
            If AppState.ZoomFactor >= 1 Then
                If flags.KeepZoom = True Then
                    If AppState.ZoomFactor <> 1 Then ApplyZoom(AppState.ZoomFactor, ZoomMode.Normal)
                Else
                    AppState.ZoomFactor = 1
                End If
            End If

            ' The tonal step runs only if at least one of the three values is kept and at least
            ' one differs from neutral: contrast 0, DefaultGamma, threshold 1. Unkept values are
            ' reset first. When none of the three flags is set, the stored values are left as they
            ' are.
            If flags.KeepContrastAmount OrElse flags.KeepGammaAmount OrElse flags.KeepContrastThreshold Then
                If AppState.ContrastAmount <> 0 OrElse AppState.GammaAmount <> AppState.DefaultGamma OrElse AppState.ContrastThreshold <> 1 Then
                    If flags.KeepContrastAmount = False Then AppState.ContrastAmount = 0
                    If flags.KeepGammaAmount = False Then AppState.GammaAmount = AppState.DefaultGamma
                    If flags.KeepContrastThreshold = False Then AppState.ContrastThreshold = 1
                    ApplyTonal(AppState.ContrastAmount, AppState.GammaAmount)
                End If
            End If
            ' A manual threshold of 0.5 counts as neutral and is not applied.
            If flags.KeepManualThreshold = True Then
                If AppState.ManualThreshold <> 0.5F Then ApplyManualThreshold(AppState.ManualThreshold, ZoomMode.Normal)
            Else
                AppState.ManualThreshold = 0.5F
            End If
            If flags.KeepTonal AndAlso AppState.TonalEnabled Then
                ApplyTonalFilter()
            End If
            If flags.KeepContrastCurve AndAlso AppState.ContrastCurveEnabled Then
                ApplyContrastCurve()
            End If
            If flags.DoRefreshPreview = True Then
                RefreshPreview()
            End If
            If flags.KeepRotation = True Then
                If AppState.RotationAngle <> 0 Then ApplyRotation(AppState.RotationAngle, ZoomMode.Normal)
            Else
                AppState.RotationAngle = 0
            End If
            If AppState.ZoomFactor < 1 Then
                If flags.KeepZoom = True Then
                    If AppState.ZoomFactor <> 1 Then ApplyZoom(AppState.ZoomFactor, ZoomMode.Normal)
                Else
                    AppState.ZoomFactor = 1
                End If
            End If
            Application.DoEvents()
            If flags.InvalidateCanvas = True Then
                GetMainPictureBox().Invalidate()
            End If
            Application.DoEvents() : AppState.FlushMemory()
        Catch
        End Try
        Cursor = Cursors.Default
    End Sub

#End Region


#Region "Canvas for rotation"

    ''' <summary>
    ''' Pads DisplayImage into a square whose side is its diagonal plus one, so any rotation fits.
    ''' For 300x400 the diagonal is 500 and the side is 501. The centre CInt(250.5) is 250, giving a
    ''' destination corner of (100,50) and a RotationOffset of (-100,-50). The padding is cleared to
    ''' EmptyColor, and DisplayImage is replaced by a copy of the padded bitmap.
    ''' </summary>
    Private Sub ExpandCanvasForRotation()
        Dim squareWidth As Integer = CInt(Math.Sqrt((AppState.DisplayImage.Width ^ 2) + (AppState.DisplayImage.Height ^ 2))) + 1
        AppState.RotationOffset = New Point((-1 * ((CInt(squareWidth / 2)) - CInt(AppState.DisplayImage.Width / 2))), (-1 * ((CInt(squareWidth / 2)) - CInt(AppState.DisplayImage.Height / 2))))
        Dim resized As New Bitmap(squareWidth, squareWidth, System.Drawing.Imaging.PixelFormat.Format32bppArgb)
        Dim sourceRect As New Rectangle(0, 0, AppState.DisplayImage.Width, AppState.DisplayImage.Height)
        Dim destinationRect As New Rectangle(CInt(squareWidth / 2) - (CInt(AppState.DisplayImage.Width / 2)), CInt(squareWidth / 2) - (CInt(AppState.DisplayImage.Height / 2)), AppState.DisplayImage.Width, AppState.DisplayImage.Height)

        AppState.FlushMemory()

        Using canvas As Graphics = Graphics.FromImage(resized)
            canvas.Clear(AppState.EmptyColor)
            canvas.DrawImage(AppState.DisplayImage, destinationRect, sourceRect, GraphicsUnit.Pixel)
        End Using

        AppState.FlushMemory()

        AppState.DisplayImage = New Bitmap(resized) : resized.Dispose() : AppState.FlushMemory()
    End Sub

#End Region


    ''' <summary>
    ''' Clones from CanvasImage the rectangle that GetFrameRect computes on a temporary copy of the
    ''' canvas, in DisplayImage's pixel format. A fresh Bitmap copy of that clone is returned, and
    ''' the caller owns it.
    ''' </summary>
    Private Function CropToOriginal() As Image
        Dim displayFormat As System.Drawing.Imaging.PixelFormat = AppState.DisplayImage.PixelFormat

        Dim canvasCopy As New Bitmap(AppState.CanvasImage) : Dim frameRect As Rectangle = AppState.GetFrameRect(canvasCopy) : Dim clipped As Bitmap = AppState.CanvasImage.Clone(frameRect, displayFormat)
        Dim cropped As New Bitmap(clipped) : clipped.Dispose() : canvasCopy.Dispose() : AppState.FlushMemory() : Return cropped
    End Function


#Region "Reporting To StatusStrip"
    Private Sub UpdateStatusLabels()
        ' Rotation is shown negated and cut to two decimals by way of CInt: 12.345 gives
        ' CInt(1234.5), which is 1234, so the label shows -12.34.
        If AppState.SuppressStatusUpdate Then Exit Sub
        If AppState.IsHFlipped Then
            If AppState.IsVFlipped Then GetFlipStatusLabel().Text = Localizer.GetString(-1204954090) Else GetFlipStatusLabel().Text = Localizer.GetString(-1204953885)
        Else
            If AppState.IsVFlipped Then GetFlipStatusLabel().Text = Localizer.GetString(-1204953905) Else GetFlipStatusLabel().Text = Localizer.GetString(-1204953931)
        End If
        GetRotationStatusLabel().Text = Localizer.GetString(-1204953958) & ((-1 * CInt(AppState.RotationAngle * 100.0F)) / 100).ToString(Localizer.GetString(-1204990536)) & Chr(186)
        GetZoomStatusLabel().Text = Localizer.GetString(-1204953976) & CInt(AppState.ZoomFactor * 100.0F) & Localizer.GetString(-1204953980)
        GetTonalStatusLabel().Text = CStr(IIf(AppState.TonalEnabled, Localizer.GetString(-1204954253), Localizer.GetString(-1204954268)))
        ' Contrast maps 0 to 50, 1 to 100 and -1 to 0. Gamma 1.5 shows 50. The contrast threshold
        ' maps 0.01 to 0 and 6.99 to 100. A manual threshold of 0.5 shows 50.
        GetContrastStatusLabel().Text = Localizer.GetString(-1204954295) & ((AppState.ContrastAmount * 100.0F + 100.0F) / 2.0F).ToString(Localizer.GetString(-1204990536)) & Localizer.GetString(-1204953980)
        GetGammaStatusLabel().Text = Localizer.GetString(-1204954305) & (AppState.GammaAmount / 3.0F * 100.0F).ToString(Localizer.GetString(-1204990536)) & Localizer.GetString(-1204953980)
        GetContrastThresholdStatusLabel().Text = Localizer.GetString(-1204954321) & ((AppState.ContrastThreshold - 0.01) / 6.98 * 100).ToString(Localizer.GetString(-1204990536)) & Localizer.GetString(-1204953980)
        GetManualThresholdStatusLabel().Text = Localizer.GetString(-1204954342) & (AppState.ManualThreshold * 100.0F).ToString(Localizer.GetString(-1204990536)) & Localizer.GetString(-1204954360)
        GetCurveStatusLabel().Text = CStr(IIf(AppState.ContrastCurveEnabled, Localizer.GetString(-1204954368), Localizer.GetString(-1204954124)))

        Dim channelText As String
        Dim activeChannels As Integer = 0
        ' ChannelOutputs is read from index 1 to ChannelCount. A channel counts as active when its
        ' output differs from the given localized value, and labels exist for 0 to 5 active
        ' channels.
        For channel As Integer = 1 To AppState.ChannelCount
            If AppState.ChannelOutputs(channel) <> Localizer.GetString(-1204989001) Then activeChannels += 1
        Next
        Select Case activeChannels
            Case 0 : channelText = Localizer.GetString(-1204954152)
            Case 1 : channelText = Localizer.GetString(-1204954172)
            Case 2 : channelText = Localizer.GetString(-1204954207)
            Case 3 : channelText = Localizer.GetString(-1204954228)
            Case 4 : channelText = Localizer.GetString(-1204954515)
            Case 5 : channelText = Localizer.GetString(-1204954545)
        End Select
        GetChannelStatusLabel().Text = channelText

    End Sub
#End Region


End Class
