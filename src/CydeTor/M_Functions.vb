Namespace CydeTor
Module M_Functions

    ''' <summary>
    ''' Only the %20 escape is decoded, and any other URL escape stays in the returned path.
    ''' </summary>
    Public Function f_ImageDirectory() As String
        f_ImageDirectory = String.Empty

        f_ImageDirectory = Replace(M_Variables.s_ImageDirectory, "%20", " ")

        Return f_ImageDirectory
    End Function

    Public Function f_ResourceDirectory() As String
        f_ResourceDirectory = String.Empty

        f_ResourceDirectory = Replace(M_Variables.s_ResourceDirectory, "%20", " ")

        Return f_ResourceDirectory
    End Function

End Module
End Namespace
