' Stand-in: the program hides its own strings and decodes them here by number. They are not
' decoded here, so every string is empty.
Public NotInheritable Class Localizer

    Public Shared Function GetString(ByVal id As Integer) As String
        Return String.Empty
    End Function

    Public Shared Function cfi(ByVal id As Integer) As String
        Return String.Empty
    End Function

End Class
