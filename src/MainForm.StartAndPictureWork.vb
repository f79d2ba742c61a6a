Imports System.Drawing.Imaging

Partial Public NotInheritable Class MainForm
    Inherits Form

    Dim isSettingsOpen As Boolean = False
    ''' <summary>
    ''' True while code, not the user, selects tree nodes, so that OnAfterSelectNode leaves them.
    ''' </summary>
    Dim isSelectBlocked As Boolean = False
    Dim isCtrlDown As Boolean = False
    Dim isPinBusy As Boolean = False
    ''' <summary>
    ''' The top of the settings button in the form.
    ''' </summary>
    Dim formOffset As Integer = 0
    Dim lastLaunchMode As LaunchMode = LaunchMode.Normal
    Dim normalRefresh As New RefreshFlags
    Dim fullRefresh As New RefreshFlags With {.DoRefreshPreview = True}

    Public Function PreFilterMessage(ByRef m As Message) As Boolean Implements IMessageFilter.PreFilterMessage
        Return False
    End Function

#Region "Start"

    Private Sub OnFormLoad(sender As Object, e As EventArgs) Handles Me.Load
        AppState.ApplySettings()

        ' The picture named at the start is built as a long hold on the settings button builds it;
        ' ResetView below puts it at its start offset.
        If AppState.SourceBitmap IsNot Nothing Then
            AppState.DisplayImage = New Bitmap(AppState.SourceBitmap)
            ExpandCanvasForRotation()
            ApplyEffects(fullRefresh)
            isPaintSuspended = False
        End If

        For ctr As Integer = 1 To AppState.SlotCount
            itemSlots(ctr) = New ItemSlot(ctr)
            AddHandler itemSlots(ctr).ApplyButton.Click, AddressOf OnApplyButtonClick
            AddHandler itemSlots(ctr).AddButton.Click, AddressOf OnAddButtonClick
            AddHandler itemSlots(ctr).DeleteButton.Click, AddressOf OnDeleteButtonClick
            AddHandler itemSlots(ctr).TreeView.BeforeSelect, AddressOf CaptureCtrlState
            AddHandler itemSlots(ctr).TreeView.AfterSelect, AddressOf OnAfterSelectNode
            AddHandler itemSlots(ctr).TreeView.MouseUp, AddressOf OnTreeMouseUp
            Controls.Add(itemSlots(ctr))
            itemSlots(ctr).BringToFront()
        Next
        ShowEmptyState()

        ApplyPinnedState()
        ResetView(Nothing, Nothing)
    End Sub

#End Region

#Region "Slots and view"

    ''' <summary>
    ''' Lays the folder slots out in a row beside the tool strip, with the folders that
    ''' AppState.Folders holds, and puts the view back at its start.
    ''' </summary>
    Private Sub ResetView(ByVal sender As Object, ByVal e As EventArgs) Handles HomeButton.Click
        formOffset = PointToClient(GetMainToolStrip().PointToScreen(GetSettingsButton().Bounds.Location)).Y
        Dim left As Integer = GetMainSplitContainer().Left + GetMainSplitContainer().Panel2.Left

        isSelectBlocked = True
        For ctr As Integer = 1 To AppState.SlotCount
            ' A slot whose tree shows another folder than its entry (after an insert or a delete)
            ' is loaded again, with that folder selected.
            Dim tree As TreeView = itemSlots(ctr).TreeView
            Dim shown As String = ""
            If tree.SelectedNode IsNot Nothing AndAlso tree.SelectedNode.Tag <> AppState.NewFolderTag Then shown = CStr(tree.SelectedNode.Tag)
            If ctr <= AppState.FolderCount AndAlso shown <> AppState.Folders(ctr) Then
                AppState.LoadFolderTree(AppState.Folders(ctr), tree, False)
                If AppState.Folders(ctr) <> "" Then tree.SelectedNode = tree.Nodes(0).Nodes(0)
            End If

            itemSlots(ctr).Location = New Point(left + (ctr - 1) * itemSlots(ctr).Width, 0)
            itemSlots(ctr).Visible = ctr <= AppState.FolderCount AndAlso Not AppState.TreesHidden
        Next
        isSelectBlocked = False
        LayoutTreeViews()

        LayoutViewPanels()
        imageOffset = AppState.RotationOffset
        GetMainPictureBox().Invalidate()
    End Sub

    ''' <summary>
    ''' Shows the first slot with no folder in folder select mode.
    ''' </summary>
    Private Sub ShowNextEmptySlot()
        For ctr As Integer = 1 To AppState.FolderCount
            If AppState.Folders(ctr) = "" Then
                itemSlots(ctr).ShowFolderSelect(True)
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' With no slot left, goes back to one empty slot in folder select mode.
    ''' </summary>
    Private Sub ShowEmptyState()
        AppState.ClearFolders(False)
        AppState.FolderCount = 1
        AppState.TreesHidden = False
        isSelectBlocked = True
        AppState.LoadFolderTree("", itemSlots(1).TreeView, False)
        isSelectBlocked = False
        itemSlots(1).ShowFolderSelect(True)
    End Sub

    Private Sub ClearFocus()
        ActiveControl = Nothing
    End Sub

#End Region

#Region "Picture work on AppState.CanvasImage"

    Private Sub FlipHorizontal()
        FlipCanvas(True, False)
    End Sub

    Private Sub FlipVertical()
        FlipCanvas(False, True)
    End Sub

    Private Sub FlipBoth()
        FlipCanvas(True, True)
    End Sub

    ''' <summary>
    ''' Mirrors CanvasImage pixel by pixel: under Mono's libgdiplus, RotateFlip's plain flips leave
    ''' a bitmap that has been drawn on unchanged.
    ''' </summary>
    Private Sub FlipCanvas(ByVal flipX As Boolean, ByVal flipY As Boolean)
        Dim canvas As Bitmap = AppState.CanvasImage
        Dim w As Integer = canvas.Width, h As Integer = canvas.Height
        Dim pixels() As Integer = AppState.ReadPixels(canvas)
        Dim flipped(pixels.Length - 1) As Integer
        For y As Integer = 0 To h - 1
            For x As Integer = 0 To w - 1
                flipped(y * w + x) = pixels(If(flipY, h - 1 - y, y) * w + If(flipX, w - 1 - x, x))
            Next
        Next
        AppState.WritePixels(canvas, flipped)
    End Sub

    Private Sub ApplyZoom(ByVal factor As Single, ByVal mode As ZoomMode)
        AppState.CanvasImage = New Bitmap(AppState.CanvasImage, Math.Max(1, CInt(AppState.CanvasImage.Width * factor)), Math.Max(1, CInt(AppState.CanvasImage.Height * factor)))
    End Sub

    ''' <summary>
    ''' Contrast -1 to 1 spreads the levels around mid grey (-1 flat, 0 unchanged, 1 twice as
    ''' steep); gamma 0 to 3 then lifts the levels as level ^ (1 / gamma).
    ''' </summary>
    Private Sub ApplyTonal(ByVal contrast As Single, ByVal gamma As Single)
        Dim table(255) As Byte
        For level As Integer = 0 To 255
            Dim value As Double = Math.Min(Math.Max(0.5 + (level / 255 - 0.5) * (1 + contrast), 0), 1)
            table(level) = CByte(255 * Math.Pow(value, 1 / gamma))
        Next
        MapCanvasPixels(table, False)
    End Sub

    ''' <summary>
    ''' Black where the grey level is below threshold (0 to 1), white elsewhere.
    ''' </summary>
    Private Sub ApplyManualThreshold(ByVal threshold As Single, ByVal mode As ZoomMode)
        Dim table(255) As Byte
        For level As Integer = 0 To 255
            table(level) = If(level / 255 < threshold, CByte(0), CByte(255))
        Next
        MapCanvasPixels(table, True)
    End Sub

    ''' <summary>
    ''' Grey scale.
    ''' </summary>
    Private Sub ApplyTonalFilter()
        Dim table(255) As Byte
        For level As Integer = 0 To 255
            table(level) = CByte(level)
        Next
        MapCanvasPixels(table, True)
    End Sub

    ''' <summary>
    ''' An S-curve: darker shadows and brighter highlights, the ends and mid grey kept.
    ''' </summary>
    Private Sub ApplyContrastCurve()
        Dim table(255) As Byte
        For level As Integer = 0 To 255
            table(level) = CByte(255 * (1 - Math.Cos(Math.PI * level / 255)) / 2)
        Next
        MapCanvasPixels(table, False)
    End Sub

    ''' <summary>
    ''' Runs each pixel of CanvasImage not of EmptyColor through the table, channel by channel, or
    ''' through its grey level when toGrey is set.
    ''' </summary>
    Private Sub MapCanvasPixels(ByVal table() As Byte, ByVal toGrey As Boolean)
        Dim pixels() As Integer = AppState.ReadPixels(AppState.CanvasImage)
        Dim empty As Integer = AppState.EmptyColor.ToArgb()
        For i As Integer = 0 To pixels.Length - 1
            If pixels(i) = empty Then Continue For
            Dim c As Color = Color.FromArgb(pixels(i))
            If toGrey Then
                Dim grey As Byte = table(CInt(c.R * 0.299 + c.G * 0.587 + c.B * 0.114))
                pixels(i) = Color.FromArgb(c.A, grey, grey, grey).ToArgb()
            Else
                pixels(i) = Color.FromArgb(c.A, table(c.R), table(c.G), table(c.B)).ToArgb()
            End If
        Next
        AppState.WritePixels(AppState.CanvasImage, pixels)
    End Sub

    Private Sub ApplyRotation(ByVal angle As Single, ByVal mode As ZoomMode)
        AppState.CanvasImage = CType(RotateImage(AppState.CanvasImage, angle), Bitmap)
    End Sub

    ''' <summary>
    ''' The image turned by angle degrees about its centre, on a canvas of its size whose corners
    ''' take EmptyColor.
    ''' </summary>
    Private Function RotateImage(ByVal image As Image, ByVal angle As Single) As Image
        Dim rotated As New Bitmap(image.Width, image.Height, PixelFormat.Format32bppArgb)
        Using g As Graphics = Graphics.FromImage(rotated)
            g.Clear(AppState.EmptyColor)
            g.TranslateTransform(image.Width / 2.0F, image.Height / 2.0F)
            g.RotateTransform(angle)
            g.TranslateTransform(-image.Width / 2.0F, -image.Height / 2.0F)
            g.DrawImage(image, 0, 0, image.Width, image.Height)
        End Using
        Return rotated
    End Function

    ''' <summary>
    ''' Rebuilds the picture and repaints every view.
    ''' </summary>
    Private Sub RedrawImage()
        ApplyEffects(normalRefresh)
        GetViewPanel().Invalidate(True)
    End Sub

#End Region

#Region "Controls"

    Private Function GetMainPictureBox() As PictureBox
        Return MainPictureBox
    End Function

    Private Function GetMainToolStrip() As ToolStrip
        Return MainToolStrip
    End Function

    Private Function GetMainSplitContainer() As SplitContainer
        Return MainSplitContainer
    End Function

    Private Function GetViewPanel() As Panel
        Return MainPanel
    End Function

    Private Function GetStaticImageBox() As PictureBox
        Return BigPictureBox
    End Function

    Private Function GetLowerImageBox() As PictureBox
        Return ThumbViewPictureBox
    End Function

    Private Function GetMagnifyPictureBox() As PictureBox
        Return MainImagePictureBox
    End Function

    Private Function GetRulerPictureBox() As PictureBox
        Return RulerPictureBox
    End Function

    Private Function GetGridPictureBox() As PictureBox
        Return GridPictureBox
    End Function

    Private Function GetSettingsButton() As ToolStripButton
        Return ConfigButton
    End Function

    Private Function GetMagnifierButton() As ToolStripButton
        Return MagnifierButton
    End Function

    Private Function GetThumbButton() As ToolStripButton
        Return ThumbButton
    End Function

    Private Function GetPinButton() As ToolStripButton
        Return PinButton
    End Function

    Private Function GetRotationStatusLabel() As ToolStripStatusLabel
        Return RotationStatusLabel
    End Function

    Private Function GetZoomStatusLabel() As ToolStripStatusLabel
        Return ZoomStatusLabel
    End Function

    Private Function GetContrastStatusLabel() As ToolStripStatusLabel
        Return ContrastStatusLabel
    End Function

    Private Function GetGammaStatusLabel() As ToolStripStatusLabel
        Return GammaStatusLabel
    End Function

    Private Function GetContrastThresholdStatusLabel() As ToolStripStatusLabel
        Return ContrastThresholdStatusLabel
    End Function

    Private Function GetManualThresholdStatusLabel() As ToolStripStatusLabel
        Return ManualThresholdStatusLabel
    End Function

    Private Function GetFlipStatusLabel() As ToolStripStatusLabel
        Return FlipStatusLabel
    End Function

    Private Function GetTonalStatusLabel() As ToolStripStatusLabel
        Return TonalStatusLabel
    End Function

    Private Function GetCurveStatusLabel() As ToolStripStatusLabel
        Return CurveStatusLabel
    End Function

    Private Function GetChannelStatusLabel() As ToolStripStatusLabel
        Return ChannelStatusLabel
    End Function

#End Region

End Class

''' <summary>How the external viewer is started: again as last time, by name or by reference.</summary>
Public Enum LaunchMode
    Normal
    ByName
    ByReference
End Enum

Public Enum ZoomMode
    Normal
End Enum

''' <summary>
''' Which adjustments ApplyEffects keeps (a setting not kept goes back to neutral), and what it
''' refreshes afterwards.
''' </summary>
Public Class RefreshFlags
    Public KeepHFlip As Boolean = True
    Public KeepVFlip As Boolean = True
    Public KeepZoom As Boolean = True
    Public KeepContrastAmount As Boolean = True
    Public KeepGammaAmount As Boolean = True
    Public KeepContrastThreshold As Boolean = True
    Public KeepManualThreshold As Boolean = True
    Public KeepTonal As Boolean = True
    Public KeepContrastCurve As Boolean = True
    Public KeepRotation As Boolean = True
    Public DoRefreshPreview As Boolean = False
    Public InvalidateCanvas As Boolean = True
End Class
