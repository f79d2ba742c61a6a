Partial NotInheritable Class MainForm
    Inherits System.Windows.Forms.Form
    Implements System.Windows.Forms.IMessageFilter

    Friend WithEvents ToolButtonSlot4 As Windows.Forms.ToolStripButton

    Private Sub MainPictureBox_PaintStatus(sender As Object, e As PaintEventArgs) Handles MainPictureBox.Paint
        UpdateStatusLabels()
    End Sub

    Private Sub ToolButtonSlot7_MouseDown(sender As Object, e As MouseEventArgs) Handles ToolButtonSlot7.MouseDown
        SetViewMode(e, False, False, False)
    End Sub

    Private Sub ToolButtonSlot8_MouseEnter(sender As Object, e As EventArgs) Handles ToolButtonSlot8.MouseEnter
        isSelectCursorSet = True
        If panLockCount > 0 Then
            Me.Cursor = selectCursor
        End If
    End Sub

    Private Sub ToolButtonSlot13_MouseDown(sender As Object, e As MouseEventArgs) Handles ToolButtonSlot13.MouseDown
        OpenWithMode(e, False, False, False)
    End Sub
End Class
