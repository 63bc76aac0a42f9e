Namespace CydeTor
Module M_Functions

    ''' <summary>
    ''' The paths hold no URL escapes, but a literal %20 in them still becomes a space.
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
