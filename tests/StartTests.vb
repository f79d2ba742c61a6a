Public Class StartTests

    <Fact>
    Public Sub StartShowsThePictureAndFillsTheStatusStrip()
        Using form As MainForm = StartForm()
            Assert.Equal(PicturePath, AppState.CurrentFilePath)
            Assert.Equal(Red.ToArgb(), CanvasAt(2, 10).ToArgb())
            Assert.Equal(Blue.ToArgb(), CanvasAt(30, 10).ToArgb())
            form.MainPictureBox.Refresh()
            Application.DoEvents()
            Assert.Equal("100", form.ZoomStatusLabel.Text)
            Assert.True(Slots(form)(1).Visible)
        End Using
    End Sub

    <Fact>
    Public Sub StartWithoutPictureLeavesTheViewEmpty()
        Using form As MainForm = StartForm(False)
            Assert.True(CBool(Field(form, "isPaintSuspended")))
            form.MainPictureBox.Refresh()
        End Using
    End Sub

End Class
