''' <summary>
''' Shows and edits the settings the program keeps, and saves them when it closes.
''' </summary>
Public Class SettingsDialog
    Inherits Form

    Private ReadOnly SettingsGrid As New PropertyGrid

    Sub New()
        Text = "Settings"
        StartPosition = FormStartPosition.Manual
        Location = AppState.SettingsLocation
        Size = New Size(420, 360)
        SettingsGrid.Dock = DockStyle.Fill
        SettingsGrid.SelectedObject = My.Settings
        Controls.Add(SettingsGrid)
    End Sub

    Protected Overrides Sub OnFormClosed(ByVal e As FormClosedEventArgs)
        My.Settings.Save()
        MyBase.OnFormClosed(e)
    End Sub

End Class
