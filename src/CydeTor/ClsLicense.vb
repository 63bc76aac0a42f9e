Namespace CydeTor
''' <summary>
''' The licence key, kept with the options, and its status. The key format is not known here, so no key is
''' accepted: an empty key reads as missing and any other as invalid.
''' </summary>
Public Class ClsLicense

    Public Enum EnumLicenseKeyStatus
        LksNonExpiring
        LksKeyMissing
        LksInvalid
    End Enum

    ''' <summary>
    ''' Setting the key works out the status again, since the status is read from it.
    ''' </summary>
    Public Property KeyText As String
        Get
            Return f_GetOption("LicenseKey", String.Empty)
        End Get
        Set(ByVal value As String)
            p_SetOption("LicenseKey", value)
        End Set
    End Property

    Public ReadOnly Property LicenseStatus As EnumLicenseKeyStatus
        Get
            If KeyText.Length = 0 Then
                Return EnumLicenseKeyStatus.LksKeyMissing
            End If
            Return EnumLicenseKeyStatus.LksInvalid
        End Get
    End Property

    Public ReadOnly Property LicenseStatusAsString As String
        Get
            Select Case LicenseStatus
                Case EnumLicenseKeyStatus.LksNonExpiring
                    Return My.Resources.T_LicenseValid
                Case EnumLicenseKeyStatus.LksKeyMissing
                    Return My.Resources.T_LicenseKeyMissing
                Case Else
                    Return My.Resources.T_LicenseInvalid
            End Select
        End Get
    End Property

    Public ReadOnly Property LicenseStatusAsColor As Color
        Get
            Select Case LicenseStatus
                Case EnumLicenseKeyStatus.LksNonExpiring
                    Return Color.PaleGreen
                Case EnumLicenseKeyStatus.LksKeyMissing
                    Return Color.LightYellow
                Case Else
                    Return Color.LightCoral
            End Select
        End Get
    End Property

End Class
End Namespace
