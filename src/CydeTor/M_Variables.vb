' Module-wide settings shared across the add-in: folders next to the running assembly, a temp
' folder, the attribute namespace used to spot synced topics, and server and link-processing
' state.
Namespace CydeTor
Module M_Variables

    ''' <summary>
    ''' Turns the assembly's CodeBase URI into a local file path, takes its folder and appends
    ''' "Images". The next line does the same for "Resources".
    ''' </summary>
    Public s_ImageDirectory As String = System.IO.Path.Combine(System.IO.Path.GetDirectoryName(System.IO.Path.GetFullPath(New System.Uri(System.Reflection.Assembly.GetExecutingAssembly().CodeBase).LocalPath)), "Images")
    Public s_ResourceDirectory As String = System.IO.Path.Combine(System.IO.Path.GetDirectoryName(System.IO.Path.GetFullPath(New System.Uri(System.Reflection.Assembly.GetExecutingAssembly().CodeBase).LocalPath)), "Resources")
    ''' <summary>
    ''' Plain concatenation works because GetTempPath returns a path ending in a directory
    ''' separator.
    ''' </summary>
    Public s_DefaultTempFolder As String = System.IO.Path.GetTempPath() & "SPA Temp"

    ''' <summary>
    ''' Topics holding attributes in this namespace are placed apart from the rest when
    ''' M_SortByProperty reinserts sorted subtopics.
    ''' </summary>
    Public s_MindjetSharePointCustomAttributes As String = "http://www.mindjet.com/MindManager/SharePointConnector/SyncItemAttributes"

    ' Arrays
    Public arr_ServerList As New ArrayList

    ' Strings
    Public s_ServerURL As String = String.Empty
    Public s_Username As String = String.Empty
    Public s_Password As String = String.Empty
    Public NumberOfLinksToProcess As Integer = 0

    Public fileUrl As String = String.Empty
    Public filePath As String = String.Empty

    ''' <summary>
    ''' Starts as True until other code changes it.
    ''' </summary>
    Public bool_ServerIsOffice365 As Boolean = True

End Module
End Namespace
