' Keeps the program's settings and per-server connection details under the current user's registry
' hive. CreateRegistrySettings creates both keys and seeds default string values; the Get
' functions read those strings back through CBool and the Set subs write Boolean.ToString, so
' stored flags stay as "True" or "False". Each server has its own subkey named by its URL, made by
' CreateServerEntry and then filled with ServerURL, Username and Password values. Passwords pass
' through the user-scoped data protection API and Base64 on the way in and are reversed on the way
' out.
Imports Microsoft.Win32
Imports System.Security.Cryptography
Imports System.Text

Namespace CydeTor
Module M_RegistrySettings

    ''' <summary>
    ''' Both paths are relative to HKEY_CURRENT_USER; each server entry is a subkey of the
    ''' server-list path whose name is the server URL.
    ''' </summary>
    Friend SpaRegistrySettingsKey As String = "Software\Norritro\SharePointAccelerator\Settings"
    Friend SpaRegistryServerListKey As String = "Software\Norritro\SharePointAccelerator\ServerList"

    '*********************************************************************
    '*
    '* Purpose :
    '* This will create the 'SharePointAccelerator\Settings'
    '   a) 'Sharepoint Accelerator'
    '   b) 'Filetypes' and its value
    '   c) 'UseCheckedOutMarker' and its value
    '   d) 'UseCheckedOutBoundary' and its value
    '
    '*********************************************************************
    Public Sub CreateRegistrySettings()

        Dim a_RegKey_SpaSetting As Microsoft.Win32.RegistryKey
        Dim a_RegKey_ServerList As Microsoft.Win32.RegistryKey

        ' The following lines create the settings and server list keys in the registry.
        a_RegKey_SpaSetting = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(SpaRegistrySettingsKey)
        ' The server-list key is only created here; entries under it come from CreateServerEntry.
        a_RegKey_ServerList = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(SpaRegistryServerListKey)

        ' No existing value is overwritten, so calling this at every start keeps user choices and
        ' fills in only the missing ones; an exception shows its message and both keys are still
        ' closed afterwards.
        Try

            ' Creates a value for the file types if it doesn't exist.
            If a_RegKey_SpaSetting.GetValue("FileTypes") Is Nothing Then
                ' GetFileTypes lowercases this comma-separated list when reading it.
                a_RegKey_SpaSetting.SetValue("FileTypes", "html, htm, css", Microsoft.Win32.RegistryValueKind.String)
            End If
            ' Creates a value for a checked out object boundary if it doesn't exist.
            If a_RegKey_SpaSetting.GetValue("UseCheckedOutBoundary") Is Nothing Then
                a_RegKey_SpaSetting.SetValue("UseCheckedOutBoundary", "True", Microsoft.Win32.RegistryValueKind.String)
            End If
            ' Creates a value for a checked out object marker if it doesn't exist.
            If a_RegKey_SpaSetting.GetValue("UseCheckedOutMarker") Is Nothing Then
                a_RegKey_SpaSetting.SetValue("UseCheckedOutMarker", "True", Microsoft.Win32.RegistryValueKind.String)
            End If
            ' Creates a value for a to sort in A to Z values order.
            If a_RegKey_SpaSetting.GetValue("SortAtoZ") Is Nothing Then
                a_RegKey_SpaSetting.SetValue("SortAtoZ", "True", Microsoft.Win32.RegistryValueKind.String)
            End If
            ' Creates a value for a to show filtered attributes.
            If a_RegKey_SpaSetting.GetValue("ShowFiltered") Is Nothing Then
                ' FilterByProperty reads this flag: True keeps matching topics visible and hides
                ' the rest, False does the reverse.
                a_RegKey_SpaSetting.SetValue("ShowFiltered", "True", Microsoft.Win32.RegistryValueKind.String)
            End If

        Catch ex As Exception

            MsgBox(ex.Message)

        End Try
        a_RegKey_SpaSetting.Close()
        a_RegKey_ServerList.Close()

    End Sub

    Public Sub CreateServerEntry(ByRef sServerUrl As String)

        Dim a_RegKey_ServerEntry As Microsoft.Win32.RegistryKey

        ' CreateSubKey opens the key when it already exists, so calling this twice for one URL
        ' leaves a single entry; the URL text is used as the key name unchanged.
        a_RegKey_ServerEntry = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(SpaRegistryServerListKey + "\" + sServerUrl)
        a_RegKey_ServerEntry.Close()

    End Sub

    Public Function GetServerUrl(ByRef sServerUrl As String) As String

        Dim a_RegKey_ServerEntry As Microsoft.Win32.RegistryKey

        ' OpenSubKey returns Nothing for a URL with no entry, so the entry must exist before any
        ' of the server getters or setters is called; CheckServerEntryExists tests that.
        a_RegKey_ServerEntry = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(SpaRegistryServerListKey + "\" + sServerUrl)

        GetServerUrl = CStr(a_RegKey_ServerEntry.GetValue("ServerURL"))
        a_RegKey_ServerEntry.Close()

    End Function

    Public Function GetServerUserName(ByRef sServerUrl As String) As String

        Dim a_RegKey_ServerEntry As Microsoft.Win32.RegistryKey

        a_RegKey_ServerEntry = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(SpaRegistryServerListKey + "\" + sServerUrl)

        GetServerUserName = CStr(a_RegKey_ServerEntry.GetValue("Username"))
        a_RegKey_ServerEntry.Close()

    End Function

    Public Function GetServerPassword(ByRef sServerUrl As String) As String

        Dim a_RegKey_ServerEntry As Microsoft.Win32.RegistryKey

        a_RegKey_ServerEntry = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(SpaRegistryServerListKey + "\" + sServerUrl)

        ' The stored text is unprotected before it is returned; see UnprotectPassword for values
        ' that were not written by SetServerPassword.
        GetServerPassword = UnprotectPassword(CStr(a_RegKey_ServerEntry.GetValue("Password")))
        a_RegKey_ServerEntry.Close()

    End Function

    ''' <summary>
    ''' Encodes the password as UTF-8, encrypts it for the current Windows user with no extra
    ''' entropy, and Base64-encodes the bytes so they fit a string value; Nothing is returned as
    ''' Nothing.
    ''' </summary>
    Private Function ProtectPassword(ByVal sPassword As String) As String

        If sPassword Is Nothing Then
            Return Nothing
        End If

        Return Convert.ToBase64String(ProtectedData.Protect(Encoding.UTF8.GetBytes(sPassword), Nothing, DataProtectionScope.CurrentUser))

    End Function

    ''' <summary>
    ''' Reverses ProtectPassword. Nothing and empty text come back as they are, and text that is not
    ''' valid Base64 or cannot be decrypted for this user, such as a plain-text value, is also
    ''' returned unchanged instead of raising.
    ''' </summary>
    Private Function UnprotectPassword(ByVal sStored As String) As String

        If String.IsNullOrEmpty(sStored) Then
            Return sStored
        End If

        Try
            Return Encoding.UTF8.GetString(ProtectedData.Unprotect(Convert.FromBase64String(sStored), Nothing, DataProtectionScope.CurrentUser))
        Catch ex As FormatException
            Return sStored
        Catch ex As CryptographicException
            Return sStored
        End Try

    End Function

    Public Sub SetServerURL(ByRef sServerUrl As String)

        Dim a_RegKey_ServerEntry As Microsoft.Win32.RegistryKey

        ' Opened writable by the second argument; OpenSubKey does not create the entry, so
        ' CreateServerEntry must have run for this URL.
        a_RegKey_ServerEntry = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(SpaRegistryServerListKey + "\" + sServerUrl, True)
        ' The stored value equals the subkey name, so GetServerUrl hands back the same URL it is
        ' given.
        a_RegKey_ServerEntry.SetValue("ServerURL", sServerUrl)
        a_RegKey_ServerEntry.Close()

    End Sub

    Public Sub SetServerUserName(ByRef sServerUrl As String, ByRef sUserName As String)

        Dim a_RegKey_ServerEntry As Microsoft.Win32.RegistryKey

        a_RegKey_ServerEntry = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(SpaRegistryServerListKey + "\" + sServerUrl, True)
        a_RegKey_ServerEntry.SetValue("Username", sUserName)
        a_RegKey_ServerEntry.Close()

    End Sub

    Public Sub SetServerPassword(ByRef sServerUrl As String, ByRef sServerPassword As String)

        Dim a_RegKey_ServerEntry As Microsoft.Win32.RegistryKey

        a_RegKey_ServerEntry = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(SpaRegistryServerListKey + "\" + sServerUrl, True)
        ' Only the protected form is written, and it can be read back only under the same Windows
        ' user, where GetServerPassword unprotects it.
        a_RegKey_ServerEntry.SetValue("Password", ProtectPassword(sServerPassword))
        a_RegKey_ServerEntry.Close()

    End Sub

    Public Sub SetUseCheckedOutMapMarker(ByRef pValue As Boolean)

        Dim a_RegKey_SpaSetting As Microsoft.Win32.RegistryKey

        a_RegKey_SpaSetting = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(SpaRegistrySettingsKey)
        ' Written as the text "True" or "False", the same form CreateRegistrySettings seeds and
        ' the Get functions parse with CBool.
        a_RegKey_SpaSetting.SetValue("UseCheckedOutMarker", pValue.ToString)
        a_RegKey_SpaSetting.Close()

    End Sub

    Public Function GetCheckedOutMapMarker() As Boolean

        Dim a_RegKey_SpaSetting As Microsoft.Win32.RegistryKey

        a_RegKey_SpaSetting = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(SpaRegistrySettingsKey)

        If Not a_RegKey_SpaSetting Is Nothing Then

            ' CBool turns a missing value into False and throws on text that is neither a Boolean
            ' nor a number; if the settings key is absent, the function returns its default False.
            GetCheckedOutMapMarker = CBool(a_RegKey_SpaSetting.GetValue("UseCheckedOutMarker"))
            a_RegKey_SpaSetting.Close()

        End If

    End Function

    Public Sub SetUseCheckedOutBoundary(ByRef pValue As Boolean)

        Dim a_RegKey_SpaSetting As Microsoft.Win32.RegistryKey

        a_RegKey_SpaSetting = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(SpaRegistrySettingsKey)
        a_RegKey_SpaSetting.SetValue("UseCheckedOutBoundary", pValue.ToString)
        a_RegKey_SpaSetting.Close()

    End Sub

    Public Function GetCheckedOutBoundary() As Boolean

        Dim a_RegKey_SpaSetting As Microsoft.Win32.RegistryKey

        a_RegKey_SpaSetting = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(SpaRegistrySettingsKey)

        If Not a_RegKey_SpaSetting Is Nothing Then

            GetCheckedOutBoundary = CBool(a_RegKey_SpaSetting.GetValue("UseCheckedOutBoundary"))
            a_RegKey_SpaSetting.Close()

        End If

    End Function

    Public Sub SetSortAtoZ(ByRef pValue As Boolean)

        Dim a_RegKey_SpaSetting As Microsoft.Win32.RegistryKey

        a_RegKey_SpaSetting = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(SpaRegistrySettingsKey)
        a_RegKey_SpaSetting.SetValue("SortAtoZ", pValue.ToString)
        a_RegKey_SpaSetting.Close()

    End Sub

    Public Function GetSortAtoZ() As Boolean

        Dim a_RegKey_SpaSetting As Microsoft.Win32.RegistryKey

        a_RegKey_SpaSetting = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(SpaRegistrySettingsKey)

        If Not a_RegKey_SpaSetting Is Nothing Then

            GetSortAtoZ = CBool(a_RegKey_SpaSetting.GetValue("SortAtoZ"))
            a_RegKey_SpaSetting.Close()

        End If

    End Function

    Public Sub SetShowFiltered(ByRef pValue As Boolean)

        Dim a_RegKey_SpaSetting As Microsoft.Win32.RegistryKey

        a_RegKey_SpaSetting = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(SpaRegistrySettingsKey)
        a_RegKey_SpaSetting.SetValue("ShowFiltered", pValue.ToString)
        a_RegKey_SpaSetting.Close()

    End Sub

    Public Function GetShowFiltered() As Boolean

        Dim a_RegKey_SpaSetting As Microsoft.Win32.RegistryKey

        a_RegKey_SpaSetting = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(SpaRegistrySettingsKey)

        If Not a_RegKey_SpaSetting Is Nothing Then

            ' Same reading rules as GetCheckedOutMapMarker; FilterByProperty calls this once per
            ' topic, so the key is reopened on each call.
            GetShowFiltered = CBool(a_RegKey_SpaSetting.GetValue("ShowFiltered"))
            a_RegKey_SpaSetting.Close()

        End If

    End Function

    ''' <summary>
    ''' Only the key's existence is checked, not its values, so an entry created but never filled
    ''' still counts as present.
    ''' </summary>
    Public Function CheckServerEntryExists(ByRef sServerUrl As String) As Boolean

        Dim a_RegKey_ServerEntry As Microsoft.Win32.RegistryKey

        a_RegKey_ServerEntry = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(SpaRegistryServerListKey + "\" + sServerUrl)

        If a_RegKey_ServerEntry Is Nothing Then

            Return False

        Else

            a_RegKey_ServerEntry.Close()
            Return True

        End If

    End Function

    Public Function GetFileTypes() As String
        Dim a_RegKey_SpaSetting As Microsoft.Win32.RegistryKey
        Dim s_FileTypes As String

        a_RegKey_SpaSetting = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(SpaRegistrySettingsKey)
        ' The key and the FileTypes value must exist, as CreateRegistrySettings ensures, for the
        ' lowercasing to work; the default "html, htm, css" comes back unchanged, while "HTML,
        ' Css" becomes "html, css".
        s_FileTypes = CStr(a_RegKey_SpaSetting.GetValue("FileTypes"))
        a_RegKey_SpaSetting.Close()
        Return s_FileTypes.ToLower

    End Function

End Module
End Namespace
