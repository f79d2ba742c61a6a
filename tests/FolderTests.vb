Imports System.Linq
Imports System.Reflection

Public Class FolderTests

    ''' <summary>Picks the folder in the open folder dialog, as a user's OK would (Cancel for Nothing); then next.</summary>
    Private Shared Sub PickInFolderDialog(ByVal folder As String, Optional ByVal [next] As Action = Nothing)
        OnDialog(Sub(dialog)
                     If folder IsNot Nothing Then
                         Dim owner As FolderBrowserDialog = dialog.GetType().GetFields(BindingFlags.NonPublic Or BindingFlags.Instance).Select(Function(f) f.GetValue(dialog)).OfType(Of FolderBrowserDialog).First()
                         owner.SelectedPath = folder
                     End If
                     If [next] IsNot Nothing Then [next]()
                     dialog.DialogResult = If(folder Is Nothing, DialogResult.Cancel, DialogResult.OK)
                 End Sub)
    End Sub

    <Fact>
    Public Sub PickAFolderThroughTheBrowseNodeAndSelectIt()
        Dim folders() As String = MakeFolders("A")
        Using form As MainForm = StartForm()
            Dim tree As TreeView = Slots(form)(1).TreeView
            PickInFolderDialog(folders(0))
            tree.SelectedNode = tree.Nodes(0)
            Assert.Equal("", AppState.Folders(1))
            Dim folderNode As TreeNode = tree.Nodes(0).Nodes(0)
            Assert.Equal(folders(0), folderNode.Tag)
            Assert.Equal("inner", folderNode.Nodes(0).Text)
            tree.SelectedNode = folderNode
            Assert.Equal(folders(0), AppState.Folders(1))

            ' With Ctrl held, the browse node only closes, and no dialog opens.
            HoldCtrl(True)
            Try
                tree.SelectedNode = tree.Nodes(0)
            Finally
                HoldCtrl(False)
            End Try
            Assert.False(tree.Nodes(0).IsExpanded)
            Assert.Null(tree.SelectedNode)
        End Using
    End Sub

    ''' <summary>Holds Ctrl down or lets it go in Mono's X11 keyboard state, as a key press would.</summary>
    Private Shared Sub HoldCtrl(ByVal down As Boolean)
        Dim x11 As Type = GetType(Form).Assembly.GetType("System.Windows.Forms.XplatUIX11")
        Dim keyboard As Object = x11.GetField("Keyboard", BindingFlags.NonPublic Or BindingFlags.Static).GetValue(Nothing)
        CType(keyboard.GetType().GetField("key_state_table", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(keyboard), Byte())(Keys.ControlKey) = If(down, CByte(&H80), CByte(0))
    End Sub

    <Fact>
    Public Sub WithMultiSelectEachOkAddsAFolderUntilCancel()
        Dim folders() As String = MakeFolders("A", "B")
        Using form As MainForm = StartForm()
            My.MySettings.Default.AllowMultiSelect = True
            AppState.ApplySettings()
            Dim tree As TreeView = Slots(form)(1).TreeView
            PickInFolderDialog(folders(0), Sub() PickInFolderDialog(folders(1), Sub() PickInFolderDialog(Nothing)))
            tree.SelectedNode = tree.Nodes(0)
            Assert.Equal(folders, tree.Nodes(0).Nodes.Cast(Of TreeNode).Select(Function(node) CStr(node.Tag)).ToArray())
            Assert.Null(tree.SelectedNode)
        End Using
    End Sub

    <Fact>
    Public Sub AddASlotAfterASlotStartingFromItsFolder()
        Dim folders() As String = MakeFolders("A")
        Using form As MainForm = StartForm()
            AppState.LoadFolderTree(folders(0), Slots(form)(1).TreeView, False)
            Slots(form)(1).TreeView.SelectedNode = Slots(form)(1).TreeView.Nodes(0).Nodes(0)
            Slots(form)(1).AddButton.PerformClick()
            Assert.Equal(2, AppState.FolderCount)
            Assert.Equal({folders(0), ""}, {AppState.Folders(1), AppState.Folders(2)})
            Assert.True(Slots(form)(2).Visible)
            Assert.Equal(folders(0), Slots(form)(2).TreeView.Nodes(0).Nodes(0).Tag)
            Assert.Null(Slots(form)(2).TreeView.SelectedNode)
        End Using
    End Sub

    <Fact>
    Public Sub DeleteASlotMovesTheRestUpAndTheLastLeavesOneEmptySlot()
        Dim folders() As String = MakeFolders("A", "B")
        Using form As MainForm = StartForm()
            AppState.Folders(1) = folders(0) : AppState.Folders(2) = folders(1) : AppState.FolderCount = 2
            form.HomeButton.PerformClick()
            Slots(form)(1).DeleteButton.PerformClick()
            Assert.Equal(1, AppState.FolderCount)
            Assert.Equal({folders(1), ""}, {AppState.Folders(1), AppState.Folders(2)})
            Assert.Equal(folders(1), Slots(form)(1).TreeView.SelectedNode.Tag)
            Assert.False(Slots(form)(2).Visible)

            Slots(form)(1).DeleteButton.PerformClick()
            Assert.Equal(1, AppState.FolderCount)
            Assert.Equal("", AppState.Folders(1))
            Assert.True(Slots(form)(1).Visible)
            Assert.Equal(0, Slots(form)(1).TreeView.Nodes(0).Nodes.Count)
        End Using
    End Sub

    <Fact>
    Public Sub ApplyHidesTheTreesOnlyWhenEverySlotHasAFolder()
        Dim folders() As String = MakeFolders("A")
        Using form As MainForm = StartForm()
            AppState.Folders(2) = "" : AppState.FolderCount = 2
            form.HomeButton.PerformClick()
            Dim warned As Boolean = False
            OnDialog(Sub(dialog)
                         warned = True
                         ClickButton(dialog, "OK")
                     End Sub)
            Slots(form)(2).ApplyButton.PerformClick()
            Assert.True(warned)
            Assert.False(AppState.TreesHidden)
            Assert.True(Slots(form)(2).Visible)

            AppState.Folders(1) = folders(0) : AppState.Folders(2) = folders(0)
            Slots(form)(2).ApplyButton.PerformClick()
            Assert.True(AppState.TreesHidden)
            Assert.False(Slots(form)(1).Visible Or Slots(form)(2).Visible)
        End Using
    End Sub

    <Fact>
    Public Sub SettingsDialogOpensAtTheFormAndItsSettingsAreSavedAndApplied()
        Using form As MainForm = StartForm()
            Dim formWasHidden As Boolean = False
            OnDialog(Sub(dialog)
                         formWasHidden = Not form.Visible
                         Assert.Equal(form.Location, dialog.Location)
                         Dim grid As PropertyGrid = dialog.Controls.OfType(Of PropertyGrid).First()
                         grid.SelectedObject.EmptyColorR = 1
                         dialog.Close()
                     End Sub)
            form.ConfigButton.PerformClick()
            Assert.True(formWasHidden)
            Assert.True(form.Visible)
            Assert.Equal(1, AppState.EmptyColor.R)
            My.MySettings.Default.Reload()
            Assert.Equal(1, My.MySettings.Default.EmptyColorR)
        End Using
    End Sub

    <Fact>
    Public Sub MouseUpOnAFolderStoresItsProfileNameAndOpensTheSettings()
        Dim folders() As String = MakeFolders("Holiday")
        Using form As MainForm = StartForm()
            Dim tree As TreeView = Slots(form)(1).TreeView
            AppState.LoadFolderTree(folders(0), tree, False)
            tree.SelectedNode = tree.Nodes(0).Nodes(0)
            Dim opened As Boolean = False
            OnDialog(Sub(dialog)
                         opened = TypeOf dialog Is SettingsDialog
                         dialog.Close()
                     End Sub)
            Run(tree, "OnMouseUp", Mouse(MouseButtons.Left))
            Assert.True(opened)
            Assert.Equal("Holiday", My.MySettings.Default.EffectsProfileName)
        End Using
    End Sub

    <Fact>
    Public Sub InsertAndRemoveShiftTheFolders()
        Dim f() As String = MakeFolders("A", "B", "C", "X")
        Using form As MainForm = StartForm()
            AppState.Folders(1) = f(0) : AppState.Folders(2) = f(1) : AppState.Folders(3) = f(2) : AppState.FolderCount = 3
            Run(form, "InsertSlot", 2)
            Assert.Equal({f(0), "", f(1), f(2)}, AppState.Folders.Skip(1).Take(4).ToArray())
            Assert.Equal(4, AppState.FolderCount)
            AppState.Folders(2) = f(3)
            Run(form, "RemoveSlot", 1)
            Assert.Equal({f(3), f(1), f(2), ""}, AppState.Folders.Skip(1).Take(4).ToArray())
            Assert.Equal(3, AppState.FolderCount)
            Assert.All(AppState.Folders.Skip(4), Sub(folder) Assert.Equal("", folder))
        End Using
    End Sub

    <Fact>
    Public Sub LastApplyButtonShowsWhetherEveryFolderIsSet()
        Using form As MainForm = StartForm()
            AppState.Folders(1) = "A" : AppState.Folders(2) = "" : AppState.FolderCount = 2
            Run(form, "UpdateButtonStates")
            Assert.Equal(Color.LightSteelBlue, Slots(form)(2).ApplyButton.BackColor)
            AppState.Folders(2) = "B"
            Run(form, "UpdateButtonStates")
            Assert.Equal(Color.FromArgb(0, 120, 215).ToArgb(), Slots(form)(2).ApplyButton.BackColor.ToArgb())
        End Using
    End Sub

    <Fact>
    Public Sub CountVisibleNodesCountsOnlyExpandedBranches()
        Dim folders() As String = MakeFolders("A")
        Using form As MainForm = StartForm()
            Dim tree As TreeView = Slots(form)(1).TreeView
            AppState.LoadFolderTree(folders(0), tree, False)
            Assert.Equal(2, Run(form, "CountVisibleNodes", tree.Nodes(0)))
            tree.Nodes(0).Nodes(0).Expand()
            Assert.Equal(3, Run(form, "CountVisibleNodes", tree.Nodes(0)))
        End Using
    End Sub

End Class
