Imports Microsoft.Win32

Namespace CydeTor
''' <summary>
''' Facts about the running host.
''' </summary>
Module Commons

    ''' <summary>
    ''' The host's own settings key, made from the running host's name and edition.
    ''' </summary>
    Friend ReadOnly Property MmSettingsKey As String
        Get
            Return "Software\" & f_GetHostBase() & "\" & f_GetTargetHostEdition()
        End Get
    End Property

    Friend NotInheritable Class MMindManager

        ''' <summary>
        ''' The host's language from its settings, else the Windows language.
        ''' </summary>
        Friend Shared ReadOnly Property MindManagerLanguage As String
            Get
                Using oKey As RegistryKey = Registry.CurrentUser.OpenSubKey(MmSettingsKey)
                    If oKey Is Nothing Then
                        Return f_GetWindowsLanguageName()
                    End If
                    Return CStr(oKey.GetValue("Language", f_GetWindowsLanguageName()))
                End Using
            End Get
        End Property

    End Class

End Module
End Namespace
