Public NotInheritable Class MessageService

    ''' <summary>Closes every process of that name.</summary>
    Public Shared Sub CloseProgram(ByVal name As String)
        For Each program As Process In Process.GetProcessesByName(name)
            program.Kill()
            program.WaitForExit(2000)
        Next
    End Sub

End Class
