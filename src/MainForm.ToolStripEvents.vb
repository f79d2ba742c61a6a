Partial NotInheritable Class MainForm
    Inherits System.Windows.Forms.Form
    Implements System.Windows.Forms.IMessageFilter

    Friend WithEvents MagnifierButton As Windows.Forms.ToolStripButton

    Private Sub MainPictureBox_PaintStatus(sender As Object, e As PaintEventArgs) Handles MainPictureBox.Paint
        UpdateStatusLabels()
    End Sub

    Private Sub CenterButton_MouseDown(sender As Object, e As MouseEventArgs) Handles CenterButton.MouseDown
        SetViewMode(e, False, False, False)
    End Sub

    Private Sub ViewImageButton_MouseEnter(sender As Object, e As EventArgs) Handles ViewImageButton.MouseEnter
        isSelectCursorSet = True
        If panLockCount > 0 Then
            Me.Cursor = selectCursor
        End If
    End Sub

    Private Sub ThumbButton_MouseDown(sender As Object, e As MouseEventArgs) Handles ThumbButton.MouseDown
        OpenWithMode(e, False, False, False)
    End Sub
End Class
