Imports Microsoft.Win32

Namespace CydeTor
''' <summary>
''' The add-in's options, kept as values under the registry key that T_RegKeyOptions names.
''' </summary>
Module OOptions

    Friend ReadOnly License As New ClsLicense

    ''' <summary>
    ''' True until set.
    ''' </summary>
    Friend Property ShowSplash As Boolean
        Get
            Return CBool(f_GetOption("ShowSplash", "True"))
        End Get
        Set(ByVal value As Boolean)
            p_SetOption("ShowSplash", value.ToString)
        End Set
    End Property

    ''' <summary>
    ''' True while the licence is not valid: the splash then shows at every start and its checkbox is not saved.
    ''' </summary>
    Friend ReadOnly Property ForceSplash As Boolean
        Get
            Return License.LicenseStatus <> ClsLicense.EnumLicenseKeyStatus.LksNonExpiring
        End Get
    End Property

    Friend Function f_GetOption(ByVal sName As String, ByVal sDefault As String) As String
        Using oKey As RegistryKey = Registry.CurrentUser.CreateSubKey(My.Resources.T_RegKeyOptions)
            Return CStr(oKey.GetValue(sName, sDefault))
        End Using
    End Function

    Friend Sub p_SetOption(ByVal sName As String, ByVal sValue As String)
        Using oKey As RegistryKey = Registry.CurrentUser.CreateSubKey(My.Resources.T_RegKeyOptions)
            oKey.SetValue(sName, sValue)
        End Using
    End Sub

End Module
End Namespace
