''' <summary>
''' Removes every character the platform forbids in file names from a string and returns the rest,
''' which may be empty.
''' </summary>
Module ModuleFileName
    Public Function RemoveInvalidFileNameChars(ByVal UserInput As String) As String

        For Each MyChar As Char In System.IO.Path.GetInvalidFileNameChars()
            UserInput = UserInput.Replace(MyChar, "")
        Next
        Return UserInput

    End Function

End Module
