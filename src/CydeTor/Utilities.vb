' Provides version and naming helpers for building user-facing text. Host name and edition are
' derived from the host application's major version and cached in Static locals after the first
' lookup. f_Format substitutes these values into %...% placeholders and then applies any {0}-style
' arguments. A registry read supplies the local library directory, with empty text when the key or
' value cannot be read.
Imports Microsoft.Win32

Namespace CydeTor
Module Utilities

	''' <summary>
	''' Shared layout sizes for buttons, forms and panes.
	''' </summary>
	Friend Const KButtonWidth As Integer = 85
	Friend Const KButtonHeight As Integer = 24
	Friend Const KFormPadding As Integer = 10
	Friend Const KPanePadding As Integer = 6

	Friend Function f_GetAppVersion() As String
		Return Reflection.Assembly.GetExecutingAssembly.GetName.Version.Major.ToString & "." & Reflection.Assembly.GetExecutingAssembly.GetName.Version.Minor.ToString
	End Function

	Friend Function f_GetAppBuild() As String
		Return Reflection.Assembly.GetExecutingAssembly.GetName.Version.Major.ToString & "." & Reflection.Assembly.GetExecutingAssembly.GetName.Version.Minor.ToString & "." & Reflection.Assembly.GetExecutingAssembly.GetName.Version.Build.ToString
	End Function

	Friend Function f_GetHostBase() As String
		' "Host" is assigned before the checks, so the lookup runs once even for an unlisted major
		' version. For example, major 12 stays "Host" for good.
		Static sHostBase As String = String.Empty
		If sHostBase.Length = 0 Then
			sHostBase = "Host"
			If f_GetRunningHostVersionMajor() = "7" Then
				sHostBase = "MindManager"
			ElseIf f_GetRunningHostVersionMajor() = "8" Then
				sHostBase = "MindManager"
			ElseIf f_GetRunningHostVersionMajor() = "9" Then
				sHostBase = "MindManager"
			ElseIf f_GetRunningHostVersionMajor() = "10" Then
				sHostBase = "MindManager"
			ElseIf f_GetRunningHostVersionMajor() = "11" Then
				sHostBase = "Mindjet"
			ElseIf f_GetRunningHostVersionMajor() = "14" Then
				sHostBase = "MindManager"
			ElseIf f_GetRunningHostVersionMajor() = "15" Then
				sHostBase = "MindManager"
			End If
		End If
		Return sHostBase
	End Function

	Friend Function f_GetTargetHostEdition() As String
		' Unlisted versions leave this empty, so the checks repeat on every call. For listed
		' versions the edition is simply the major version text.
		Static sHostEdition As String = String.Empty
		If sHostEdition.Length = 0 Then
			If f_GetRunningHostVersionMajor() = "7" Then
				sHostEdition = "7"
			ElseIf f_GetRunningHostVersionMajor() = "8" Then
				sHostEdition = "8"
			ElseIf f_GetRunningHostVersionMajor() = "9" Then
				sHostEdition = "9"
			ElseIf f_GetRunningHostVersionMajor() = "10" Then
				sHostEdition = "10"
			ElseIf f_GetRunningHostVersionMajor() = "11" Then
				sHostEdition = "11"
			ElseIf f_GetRunningHostVersionMajor() = "14" Then
				sHostEdition = "14"
			ElseIf f_GetRunningHostVersionMajor() = "15" Then
				sHostEdition = "15"
			End If
		End If

		Return sHostEdition
	End Function

	Friend Function f_GetRunningHostVersion() As String
		Static sHostVersion As String = String.Empty
		If sHostVersion.Length = 0 Then
			' Reads the host application's version string once and caches it for later calls.
			sHostVersion = Connect.o_OsaMm.Version
		End If
		Return sHostVersion
	End Function

	Friend Function f_GetRunningHostVersionMajor() As String
		Static sHostVersionMajor As String = String.Empty
		If sHostVersionMajor.Length = 0 Then
			Try
				' Takes the text before the first dot, e.g. "15.0.160" gives "15". With no dot,
				' IndexOf returns -1 and Substring throws. The result stays empty, so the attempt
				' repeats on the next call.
				sHostVersionMajor = f_GetRunningHostVersion.Substring(0, f_GetRunningHostVersion.IndexOf("."))
			Catch ex As Exception
				sHostVersionMajor = String.Empty
			End Try
		End If
		Return sHostVersionMajor
	End Function

	Friend Function f_GetMMLocalLibraryDirectory() As String
		' Returns empty text when the settings key is absent or reading the registry fails.
		f_GetMMLocalLibraryDirectory = ""
		Dim registryKey As Microsoft.Win32.RegistryKey

		Try
			registryKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(Commons.MmSettingsKey)
			If Not registryKey Is Nothing Then
				f_GetMMLocalLibraryDirectory = registryKey.GetValue("LocalLibraryDirectory", "")
				registryKey.Close()
			End If
		Catch ex As Exception
			f_GetMMLocalLibraryDirectory = ""
		End Try
	End Function

	Friend Function f_GetWindowsLanguageName() As String
		' Three-letter Windows code of the current culture, e.g. "ENU".
		f_GetWindowsLanguageName = Globalization.CultureInfo.CurrentCulture.ThreeLetterWindowsLanguageName
	End Function

	Friend Function f_GetMMLanguage() As String
		f_GetMMLanguage = Commons.MMindManager.MindManagerLanguage
	End Function

	''' <summary>
	''' Fills a resource text's placeholders (%AppName%, %AppVersion%, %AppBuild%, %HostName%, %HostEdition%), then
	''' its {0}-style arguments, if any are given.
	''' </summary>
	Friend Function f_Format(ByVal sText As String, ByVal ParamArray oArgs As Object()) As String
		sText = sText.Replace("%AppName%", My.Resources.T_AppName) _
			.Replace("%AppVersion%", f_GetAppVersion()) _
			.Replace("%AppBuild%", f_GetAppBuild()) _
			.Replace("%HostName%", f_GetHostBase()) _
			.Replace("%HostEdition%", f_GetTargetHostEdition())
		' With no arguments String.Format is skipped, so literal braces in the text are left as
		' written.
		If oArgs.Length > 0 Then
			sText = String.Format(sText, oArgs)
		End If
		Return sText
	End Function

	Friend Sub p_SetToolTip(ByVal oTip As ToolTip, ByVal oControl As Control, ByVal sText As String)
		oTip.SetToolTip(oControl, sText)
	End Sub

End Module
End Namespace
