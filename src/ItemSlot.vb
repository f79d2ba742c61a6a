''' <summary>
''' One folder slot: a folder tree with an apply, an add and a delete button under it.
''' </summary>
Public Class ItemSlot
    Inherits Panel

    ''' <summary>The folder tree; its Tag is the slot's index.</summary>
    Public ReadOnly TreeView As New TreeView
    ''' <summary>Applies the folders of every slot.</summary>
    Public ReadOnly ApplyButton As New Button
    ''' <summary>Adds a slot after this one; its Tag is the slot's index.</summary>
    Public ReadOnly AddButton As New Button
    ''' <summary>Deletes this slot; its Tag is the slot's index.</summary>
    Public ReadOnly DeleteButton As New Button
    Public ReadOnly SlotToolTip As New ToolTip

    Sub New(ByVal index As Integer)
        Size = New Size(160, 180)
        BorderStyle = BorderStyle.FixedSingle
        Visible = False
        TreeView.Tag = index
        TreeView.HideSelection = False
        TreeView.Size = New Size(160, 150)
        AddButton.Tag = index
        DeleteButton.Tag = index
        Dim buttons() As Button = {ApplyButton, AddButton, DeleteButton}
        Dim texts() As String = {"Apply", "+", "-"}
        For ctr As Integer = 0 To 2
            buttons(ctr).Text = texts(ctr)
            buttons(ctr).Anchor = AnchorStyles.Bottom Or AnchorStyles.Left
            buttons(ctr).Bounds = New Rectangle(2 + ctr * 52, 152, 50, 24)
        Next
        Controls.Add(TreeView)
        Controls.AddRange(buttons)
        AppState.LoadFolderTree("", TreeView, False)
    End Sub

    ''' <summary>Shows the slot, in front of the view, for a folder to be chosen; or hides it.</summary>
    Public Sub ShowFolderSelect(ByVal show As Boolean)
        Visible = show
        If show Then
            TreeView.Nodes(0).Expand()
            BringToFront()
        End If
    End Sub

End Class
