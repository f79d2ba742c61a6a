#Region "Imports"

Imports System.IO

#End Region

Partial Public NotInheritable Class MainForm
    Inherits Form
    Implements IMessageFilter

#Region "Private Methods"

    Private Sub RunSettingsDialog() Handles ConfigButton.Click

        Try
            SetBusyState(True)

            ' Save current view mode
            Dim previousMode As AppState.ToolMode = AppState.CurrentToolMode
            ' The topmost flag is dropped before hiding so the settings dialog isn't covered, and
            ' it is set again only after ApplySettings.
            If My.Settings.PinnedToTop = True Then NativeMethods.SetTopMost(CLng(Handle), False)

            Hide()
            AppState.SettingsLocation = Location ' Set location of settings panel to current location
            Dim settingsForm As New SettingsDialog

            isSettingsOpen = True
            settingsForm.ShowDialog()
            isSettingsOpen = False
            ' The tool mode is restored because the dialog may change it.
            AppState.CurrentToolMode = previousMode
            Show()
            settingsForm.Dispose()
            AppState.ApplySettings()
            If My.Settings.PinnedToTop = True Then NativeMethods.SetTopMost(CLng(Handle), True)

            Application.DoEvents()

            SetBusyState(False)

            ' Clearing this ends any wait loop in OnHoldCapture, so that wait doesn't count as a
            ' long hold.
            isHoldWaiting = False

        Catch
        End Try

    End Sub

    Private Sub LayoutTreeViews()

        Application.DoEvents()

        Dim ctr As Integer

        ' Expand each tree and find the largest count of visible nodes
        ' Set the width and height of the tree obtained
        Dim deepestLevel As Integer = 0

        ' Every tree must have a root node, and slot 1 must exist even when FolderCount is 0.
        For ctr = 1 To AppState.FolderCount

            itemSlots(ctr).TreeView.Nodes(0).Expand()

            Dim level As Integer = CountVisibleNodes(itemSlots(ctr).TreeView.Nodes(0))
            If level > deepestLevel Then deepestLevel = level

        Next

        Dim maxTreeHeight As Integer = Me.Height - 150
        ' The height is clamped between 150 and the form height less 150. Example: 10 visible
        ' nodes and ItemHeight 16 give 13 * 16 * 1.25 = 260.
        Dim treeHeight As Integer = CInt(Math.Min(Math.Max((deepestLevel + 3) * itemSlots(1).TreeView.ItemHeight * 1.25, 150), maxTreeHeight))
        Application.DoEvents()

        Dim nextIndex As Integer
        For nextIndex = 1 To AppState.FolderCount
            ' Only slots whose stored location is at or before the origin on both axes are resized
            ' and moved.
            If slotPositions(nextIndex).X <= 0 AndAlso slotPositions(nextIndex).Y <= 0 Then
                ' The slot is centred on the settings button's vertical middle, clamped at 0, and
                ' moves left by nextIndex - 1 pixels each time this runs.
                itemSlots(nextIndex).Location = New Point(itemSlots(nextIndex).Location.X - (nextIndex - 1), Math.Max(formOffset + CInt(GetSettingsButton().Height / 2) - CInt(itemSlots(nextIndex).Height / 2), 0))
                itemSlots(nextIndex).TreeView.Height = treeHeight - 30
                If nextIndex = AppState.FolderCount Then
                    itemSlots(nextIndex).TreeView.Width = itemSlots(nextIndex).Width - 15
                Else
                    itemSlots(nextIndex).TreeView.Width = itemSlots(nextIndex).Width
                End If
                itemSlots(nextIndex).Height = treeHeight
            End If
        Next

        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' This counts every visible node in the subtree, including the root. Children of collapsed
    ''' nodes are still visited but count as not visible.
    ''' </summary>
    Private Function CountVisibleNodes(ByVal node As TreeNode) As Integer

        Dim level As Integer = 0
        If node.IsVisible = True Then level += 1

        For Each subNode As TreeNode In node.Nodes
            level += CountVisibleNodes(subNode)
        Next

        Return level
    End Function

    Private Sub OnApplyButtonClick(ByVal clickedButton As Button, ByVal e As EventArgs)

        Dim ctr As Integer
        ' Hide the treeviews only if every folder is specified, otherwise beep and display an error message.
        Dim canHide As Boolean = True
        ' The trees are hidden only when every slot from 1 to FolderCount has a folder.
        For ctr = 1 To AppState.FolderCount
            If AppState.Folders(ctr) = "" Then
                canHide = False
                Exit For
            End If
        Next

        Dim message = ""
        If canHide Then
            ' Hide the treeviews
            For ctr = 1 To AppState.FolderCount
                itemSlots(ctr).Visible = False
            Next
            AppState.TreesHidden = True
        Else
            Beep()
            If AppState.FolderCount = 1 Then
                message = ""
            Else
                message = ""
            End If
            MessageBox.Show(message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

        UpdateStatusLabels()
    End Sub

    Private Sub OnAddButtonClick(ByVal clickedButton As Button, ByVal e As EventArgs)

        AppState.TreesHidden = False

        ' The new slot goes right after the slot whose button was clicked.
        InsertSlot(CInt(clickedButton.Tag) + 1)
        ResetView(Nothing, Nothing)

    End Sub

    Private Sub InsertSlot(ByVal index As Integer)

        ' Insert a new folder / folder button view into the list
        Dim ctr As Integer

        ' Shift everything from position index forwards

        Dim limit As Integer = AppState.MaxFolders
        Dim last As Integer = index + 1
        ' Copies run from the top down so no entry is overwritten before it moves. The old value
        ' at MaxFolders is dropped. Example: inserting at 2 into A, B, C gives A, "", B, C.
        For ctr = limit To last Step -1

            AppState.Folders(ctr) = AppState.Folders(ctr - 1)

        Next

        ' Clear the entry at position index
        AppState.Folders(index) = ""
        AppState.FolderCount += 1

        UpdateButtonStates()
        ResetView(Nothing, Nothing)
        itemSlots(index).ShowFolderSelect(True)
        itemSlots(index).TreeView.SelectedNode = Nothing

        ' The new tree starts from the folder chosen in the previous slot, and its selection is
        ' cleared so no folder is assigned until the user picks one.
        If index > 1 AndAlso itemSlots(index - 1).TreeView.SelectedNode IsNot Nothing AndAlso Not (itemSlots(index - 1).TreeView.SelectedNode.Tag = AppState.NewFolderTag) Then
            itemSlots(index - 1).TreeView.SuspendLayout()
            Dim selectedFolder As String = CStr(itemSlots(index - 1).TreeView.SelectedNode.Tag)
            AppState.LoadFolderTree(selectedFolder, itemSlots(index).TreeView, False)
            itemSlots(index).TreeView.SelectedNode = Nothing
            itemSlots(index - 1).TreeView.ResumeLayout()
        End If

    End Sub

    Private Sub OnDeleteButtonClick(ByVal obj As Object, ByVal e As EventArgs)

        Dim index As Integer = CType(obj.Tag, Integer)
        RemoveSlot(index)
        RefreshAll()

        ' Find the next folder button view with no folder specified, and then show it in folder select mode.
        If AppState.FolderCount > 0 Then
            ShowNextEmptySlot()
        Else
            ShowEmptyState()
        End If

        ' The trees count as hidden only when no folder slot remains.
        AppState.TreesHidden = AppState.FolderCount < 1

        ResetView(Nothing, Nothing)
    End Sub

    Private Sub RemoveSlot(ByVal index As Integer)

        ' Remove a folder / folder button view from the list
        Dim ctr, ctr2, newFolderCtr, newIndex As Integer

        ' Clear the folder at the removed index position
        AppState.Folders(index) = ""
        AppState.FolderCount -= 1

        ' Shuffle all folders backwards to fill the gap left by the deleted one.
        ' Create a temporary array

        Dim tempFolders(AppState.MaxFolders) As String
        newFolderCtr = 0
        For ctr = 1 To AppState.MaxFolders
            If AppState.Folders(ctr) = "" Then Continue For
            newFolderCtr += 1
            tempFolders(newFolderCtr) = AppState.Folders(ctr)
        Next ctr

        ' Copy the temporary array back into the folders array
        For ctr2 = 1 To AppState.FolderCount
            AppState.Folders(ctr2) = tempFolders(ctr2)
        Next ctr2

        ' Clear the leftover folders
        newIndex = AppState.FolderCount + 1

        For ctr = newIndex To AppState.MaxFolders
            AppState.Folders(ctr) = ""
        Next ctr

        If AppState.FolderCount < 1 Then AppState.ClearFolders(False)

    End Sub

    Private Sub RefreshAll()

        UpdateButtonStates()
        ResetView(Nothing, Nothing)
        UpdateStatusLabels()
        Application.DoEvents()
        ApplyEffects(normalRefresh)

    End Sub

    Private Sub CaptureCtrlState(ByVal tree As TreeView, ByVal e As TreeViewCancelEventArgs)
        isCtrlDown = ((NativeMethods.User32.GetKeyState(Keys.ControlKey) And &H8000) <> 0)
    End Sub

    Private Sub OnAfterSelectNode(ByVal tree As TreeView, ByVal e As TreeViewEventArgs)

        If isSelectBlocked Then Exit Sub

        ' Treeview has been clicked. Select the node.
        ' First, check if the "" node is selected, used to display a dialog to browse for new folder(s).
        If tree.SelectedNode.Tag = AppState.NewFolderTag Then

            ' With this flag set, the browse node only toggles open or closed. Otherwise a dialog
            ' opens only when the node was collapsed, so clicking an expanded node doesn't reopen
            ' it.
            If isCtrlDown Then
                If tree.SelectedNode.IsExpanded Then
                    tree.SelectedNode.Collapse()
                Else
                    tree.SelectedNode.Expand()
                End If

                tree.SelectedNode = Nothing
            Else
                If tree.SelectedNode.IsExpanded = False Then
                    tree.SelectedNode.Expand()
                    If AppState.AllowMultiSelect Then AppState.BrowseForFolders(tree) Else AppState.BrowseForFolder(tree)
                End If
            End If

            ' The browse node never holds a folder, so this slot's entry is cleared.
            AppState.Folders(CInt(tree.Tag)) = ""

        Else
            ' Otherwise, it's a selected folder. Set the folder.
            AppState.Folders(CInt(tree.Tag)) = CStr(tree.SelectedNode.Tag)
        End If

        If isSelectBlocked = False Then
            UpdateButtonStates()
            ApplyEffects(normalRefresh)
        End If

    End Sub

    Private Sub OnTreeMouseUp(ByVal tree As TreeView, ByVal e As MouseEventArgs)

        If tree.SelectedNode Is Nothing Then Exit Sub
        If tree.SelectedNode.Tag = AppState.NewFolderTag Then Exit Sub

        My.Settings.EffectsProfileName = AppState.GetProfileName(CStr(tree.SelectedNode.Tag))

        ' Save the settings.
        My.Settings.Save()

        ' Visibility is read before the dialog, which hides and shows the form.
        Dim slotVisible As Boolean = itemSlots(1).Visible
        RunSettingsDialog()
        ClearFocus()
        If slotVisible Then ShowNextEmptySlot()

    End Sub

    Private Sub UpdateButtonStates()

        ' With no folders, no button or tooltip is changed.
        If AppState.FolderCount > 0 Then
            ' If every folder is set, the last button is painted as set, otherwise as unset.

            Dim ctr As Integer

            Dim clicked As Boolean = True ' Set to clicked, then loop through the folders. If any of them is empty, exit loop and set to unclicked.

            For ctr = 1 To AppState.FolderCount

                If AppState.Folders(ctr) = "" Then
                    ' At least one has not been set, set clicked to false and exit the loop.
                    clicked = False
                    Exit For
                End If

            Next

            ' Only the last slot's button shows whether all folders are set.
            If clicked Then
                ' All folders are set.
                itemSlots(AppState.FolderCount).ApplyButton.BackColor = Color.FromArgb(0, 120, 215)

                If AppState.FolderCount = 1 Then
                    itemSlots(AppState.FolderCount).SlotToolTip.SetToolTip(itemSlots(AppState.FolderCount).ApplyButton, "")
                Else
                    itemSlots(AppState.FolderCount).SlotToolTip.SetToolTip(itemSlots(AppState.FolderCount).ApplyButton, "")
                End If
            Else
                ' At least one folder has not been set.
                itemSlots(AppState.FolderCount).ApplyButton.BackColor = Color.LightSteelBlue
                If AppState.FolderCount = 1 Then
                    itemSlots(AppState.FolderCount).SlotToolTip.SetToolTip(itemSlots(AppState.FolderCount).ApplyButton, "")
                Else
                    itemSlots(AppState.FolderCount).SlotToolTip.SetToolTip(itemSlots(AppState.FolderCount).ApplyButton, "")
                End If
            End If
        End If
    End Sub

    Private Sub RefreshPreview()

        AppState.RenderImage(AppState.CanvasImage, "")
        ' While rendering is deferred, the picture box isn't invalidated.
        If AppState.IsRenderDeferred Then
            Exit Sub
        End If

        GetMainPictureBox().Invalidate()

    End Sub

    Private Sub OnHoldCapture(ByVal sender As Object, ByVal e As MouseEventArgs) Handles ConfigButton.MouseDown

        Dim waitTimer As New Stopwatch()
        waitTimer.Reset()
        waitTimer.Start()

        isHoldWaiting = True

        ' The wait ends early when isHoldWaiting is cleared during DoEvents, for example by
        ' RunSettingsDialog. Only a hold longer than one second resets the image.
        While isHoldWaiting
            ' Wait for up to 1 second
            Application.DoEvents()
            Threading.Thread.Sleep(10)
            If waitTimer.ElapsedMilliseconds > 1000 Then Exit While
        End While

        ' Still set only when the second ran out, not when the settings dialog cleared it.
        If isHoldWaiting Then

            ' The offset is zeroed only while the canvas is expanded, then restored from
            ' RotationOffset.
            imageOffset = New Point(0, 0)
            AppState.DisplayImage = New Bitmap(AppState.SourceBitmap)

            ExpandCanvasForRotation()
            imageOffset = AppState.RotationOffset
            ResetImageAdjustments()
            ApplyEffects(fullRefresh)
            Beep()
        End If

        waitTimer.Stop()
    End Sub

    Private Sub ResetImageAdjustments()

        AppState.IsHFlipped = False
        AppState.IsVFlipped = False

        AppState.ContrastAmount = 0
        AppState.Brightness = 1
        AppState.ContrastThreshold = 1
        AppState.GammaAmount = AppState.DefaultGamma
        AppState.Saturation = AppState.DefaultSaturation
        AppState.ManualThreshold = 0.5!
        AppState.RotationAngle = 0
        AppState.EffectLevel = 1
        ' The image is redrawn once, after all values are reset.
        RedrawImage()

    End Sub

    Private Sub OnPreviewClick(ByVal sender As Object, ByVal e As MouseEventArgs)
        ' Set the view mode from the mouse button
        SetViewMode(e, False, False, False)
    End Sub

    Private Sub SetViewMode(ByVal e As MouseEventArgs, ByVal asLeftClick As Boolean, ByVal asMiddleClick As Boolean, ByVal asRightClick As Boolean)

        ' Set the view mode and lay out the panels
        If asLeftClick OrElse e IsNot Nothing AndAlso e.Button = MouseButtons.Left Then
            AppState.CurrentToolMode = AppState.ToolMode.AboveBelow
            LayoutViewPanels()
        ElseIf asMiddleClick OrElse _
        e IsNot Nothing AndAlso e.Button = MouseButtons.Middle Then
            AppState.CurrentToolMode = AppState.ToolMode.SingleView
        ElseIf asRightClick OrElse _
        e IsNot Nothing AndAlso e.Button = MouseButtons.Right Then
            AppState.CurrentToolMode = AppState.ToolMode.SideBySide
            LayoutViewPanels()
        End If

        ' This runs in every case, including when no branch matched.
        LayoutViewPanels()

    End Sub

    Private Sub LayoutViewPanels()
        ' Keep the picture box and the view panel in the top left corner.
        GetMainPictureBox().Location = New Point(0, 0)
        GetViewPanel().Location = New Point(0, 0)

        Dim adjustment As Integer = 0
        If isPanelExpanded = False Then
            adjustment = 38
        End If

        ' Example: a 1000 x 700 form gives 921 x 642 with the panel collapsed and 959 x 642 with
        ' it expanded.
        Dim newSize As New Size(Size.Width - 79 + adjustment, Size.Height - 58)

        Select Case AppState.CurrentToolMode
            Case AppState.ToolMode.SingleView
                GetStaticImageBox().Visible = False
                GetLowerImageBox().Visible = False
                GetMainPictureBox().Visible = True
                GetMagnifyPictureBox().Visible = False
                GetMainPictureBox().Size = newSize
            Case AppState.ToolMode.SideBySide
                GetStaticImageBox().Visible = True
                GetLowerImageBox().Visible = False
                GetMainPictureBox().Visible = True
                GetMagnifyPictureBox().Visible = False
                GetViewPanel().Invalidate()
                ' Each half is 2 pixels narrower than half the width, which leaves a gap between
                ' the two boxes.
                Dim adjust = CInt(newSize.Width / 2) Mod 2
                ' CInt rounds halves to even, and adjust adds one pixel when the half width is
                ' odd. Example: width 930 gives half 465, adjust 1, so the right box starts at 466
                ' and each box is 463 wide.
                GetStaticImageBox().Location = New Point(CInt(newSize.Width / 2 + adjust), 0)
                Dim halfSize As New Size(CInt(newSize.Width / 2 - 2), newSize.Height)
                GetMainPictureBox().Size = halfSize
                GetStaticImageBox().Size = halfSize
            Case AppState.ToolMode.AboveBelow
                GetStaticImageBox().Visible = False
                GetLowerImageBox().Visible = True
                GetMainPictureBox().Visible = True
                GetMagnifyPictureBox().Visible = False
                GetViewPanel().Invalidate()
                Dim adjust = CInt(newSize.Height / 2) Mod 2
                GetLowerImageBox().Location = New Point(0, CInt(newSize.Height / 2 + adjust))
                Dim halfSize As New Size(newSize.Width, CInt(newSize.Height / 2 - 2))
                GetMainPictureBox().Size = halfSize
                GetLowerImageBox().Size = halfSize
            Case AppState.ToolMode.Magnify
                GetMagnifyPictureBox().Location = New Point(0, 0)
                GetStaticImageBox().Visible = False
                GetLowerImageBox().Visible = False
                GetMainPictureBox().Visible = False
                GetMagnifyPictureBox().Visible = True
                ' The magnifier gets its own copy, so later changes to DisplayImage appear only
                ' after the next layout.
                If GetMagnifyPictureBox().Image IsNot Nothing Then GetMagnifyPictureBox().Image.Dispose()
                GetMagnifyPictureBox().Image = New Bitmap(AppState.DisplayImage)
                GetMagnifyPictureBox().Size = newSize
        End Select

        GetMainPictureBox().Invalidate()
    End Sub

    Private Sub OnPinClick(ByVal sender As Object, ByVal e As MouseEventArgs) Handles PinButton.MouseDown

        ' DoEvents in ApplyPinnedState can deliver another click, and this flag keeps the toggle
        ' from running twice.
        If isPinBusy Then Exit Sub

        isPinBusy = True
        My.Settings.PinnedToTop = Not My.Settings.PinnedToTop
        My.Settings.Save()
        ApplyPinnedState()
        isPinBusy = False

    End Sub

    Private Sub ApplyPinnedState()

        If My.Settings.PinnedToTop Then
            GetPinButton().Image = IconResources.PinToTopPressed()
            NativeMethods.SetTopMost(Me.Handle.ToInt64, True)
            BringToFront()
        Else
            GetPinButton().Image = IconResources.PinToTop()
            ' Unpinning first forces the window to the top, then clears topmost, so it stays in
            ' front without being pinned.
            NativeMethods.SetTopMost(Me.Handle.ToInt64, True)
            BringToFront()
            Application.DoEvents()
            NativeMethods.SetTopMost(Me.Handle.ToInt64, False)
        End If

    End Sub

    Private Sub OnOpenClick(ByVal sender As Object, ByVal e As MouseEventArgs)
        ' Open according to the mouse button
        OpenWithMode(e, False, False, False)
    End Sub

    Private Sub OpenWithMode(ByVal e As MouseEventArgs, ByVal asLeftClick As Boolean, ByVal asMiddleClick As Boolean, ByVal asRightClick As Boolean)

        Cursor = Cursors.WaitCursor
        GetThumbButton().Enabled = False

        Dim magnifierIsOpen As Boolean = AppState.IsMagnifierOpen()

        ' e is read whenever asMiddleClick is False, so it may be Nothing only when asMiddleClick is
        ' True.
        If asMiddleClick OrElse e.Button = MouseButtons.Middle Then
            ' Close the magnifier
            AppState.CloseMagnifier()
        ElseIf asLeftClick OrElse e.Button = MouseButtons.Left Then
            If magnifierIsOpen Then AppState.CloseMagnifier()
            Application.DoEvents()
            LaunchViewer(LaunchMode.ByName)
        ElseIf asRightClick OrElse e.Button = MouseButtons.Right Then
            If magnifierIsOpen Then AppState.CloseMagnifier()
            Application.DoEvents()
            LaunchViewer(LaunchMode.ByReference)
        End If

        GetThumbButton().Enabled = True
        Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Start the external viewer next to this window.
    ''' </summary>
    ''' <param name="mode"></param>
    ''' <remarks></remarks>
    Private Sub LaunchViewer(ByVal mode As LaunchMode)

        Try
            Dim currentDPI As Single = NativeMethods.User32.GetDpiForWindow(Handle) / 96
            If File.Exists("") Then

                ' Get the extent of all screens
                Dim screens() As Screen = Screen.AllScreens
                Dim ctr As Short
                Dim x, y, viewerWidth, viewerHeight As Integer

                ' x and y start at 0, so they end at the most negative working-area origin. The
                ' widths and heights of all screens are summed.
                For ctr = 0 To screens.Length - 1
                    With screens(ctr)
                        x = Math.Min(x, .WorkingArea.X)
                        y = Math.Min(y, .WorkingArea.Y)
                        viewerWidth += .Bounds.Width
                        viewerHeight += .Bounds.Height
                    End With
                Next ctr

                Dim screenOffset As New Point(0 - x, 0 - y)
                Dim command As String

                Dim viewerOffset As Single = 1
                Dim xOffset As Integer = -105
                Dim rightWidth As Integer = 8

                If isPanelExpanded = False Then
                    xOffset = -50
                    rightWidth = 20
                End If

                Dim viewerRightX As Integer = CInt((Size.Width + xOffset) * viewerOffset)
                Dim staticRightX As Integer = CInt((Me.Location.X + GetMainToolStrip().Size.Width + rightWidth) * viewerOffset)
                Dim staticY As Integer = CInt((Me.Location.Y + Size.Height / 2) * viewerOffset)

                ' The command holds three comma-separated coordinates, and the mode suffix is
                ' appended below.
                command = "" & viewerRightX.ToString.Trim & "," & staticRightX.ToString.Trim & "," & staticY.ToString.Trim & ""

                Select Case mode

                    Case LaunchMode.Normal
                        ' Normal mode sends only the suffix of the last explicit launch, without
                        ' coordinates.
                        If lastLaunchMode = LaunchMode.ByReference Then
                            command = "cmi"
                        Else
                            command = "cmd"
                        End If
                    Case LaunchMode.ByName
                        command = command & "cmd"
                        lastLaunchMode = LaunchMode.ByName
                    Case LaunchMode.ByReference
                        command = command & "cmi"
                        lastLaunchMode = LaunchMode.ByReference
                End Select

                ' Start the viewer
                Process.Start("", command)
                ' The pause gives the viewer time to start while the button stays disabled.
                Threading.Thread.Sleep(1000)

            Else
                ' Offer to download and install it
                Beep()
                If MessageBox.Show(" can help you maintain quality of your photos, with effortless color and brightness" & Chr(13) & "comparison. Please download and install it.", "", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = DialogResult.Yes Then
                    Process.Start("setup")
                    Application.DoEvents()
                    Threading.Thread.Sleep(2000)
                End If
            End If

        Catch
        End Try

    End Sub

    Private Sub OnMagnifierClick(ByVal sender As Object, ByVal e As MouseEventArgs) Handles MagnifierButton.MouseDown

        ToggleMagnifier(e, False, False, False)

    End Sub

    Private Sub ToggleMagnifier(ByVal e As MouseEventArgs, ByVal asLeftClick As Boolean, ByVal asMiddleClick As Boolean, ByVal asRightClick As Boolean)

        GetMagnifierButton().Enabled = False

        ' Check if it is already running
        Dim isOpen As Boolean = AppState.IsMagnifierOpen()

        ' Any running process with this name turns the click into a close, so the button toggles
        ' the tool.
        If asMiddleClick OrElse e.Button = MouseButtons.Middle OrElse isOpen Then
            AppState.CloseMagnifier()
        Else
            Process.Start(AppState.MagnifierPath)
            Threading.Thread.Sleep(250)
        End If

        GetMagnifierButton().Enabled = True

    End Sub

    Private Sub OnCopyClick(ByVal sender As Object, ByVal e As MouseEventArgs) Handles CopyButton.MouseDown

        ' With the effect level at 0, the displayed bitmap goes to the clipboard unchanged.
        If AppState.EffectLevel = 0 Then
            Clipboard.SetImage(AppState.CanvasImage)
        Else
            ' Get the original bitmap
            Dim croppedImage As Bitmap = CropToOriginal()

            ' Any nonzero angle counts as rotated. Only a rotated image has its empty colour keyed
            ' out.
            If AppState.RotationAngle Then
                If AppState.BackgroundSettings.MakeTransparent Then croppedImage.MakeTransparent(AppState.EmptyColor)
            End If

            ' The bitmap is not disposed: under Mono the clipboard keeps it and reads it only when
            ' another program asks for it.
            Clipboard.SetImage(croppedImage)
        End If
    End Sub

#End Region

End Class
