Imports System.Net
Imports Microsoft.SharePoint.Client
Imports System.IO
Imports System.Security

Namespace CydeTor
Module M_Conversion
    ''' <summary>
    ''' One WebClient instance serves every on-premise download.
    ''' </summary>
    Dim myWebClient As New WebClient()
    Private _password As SecureString
    ''' <summary>
    ''' Built from s_Password on first read and then cached. Later changes to s_Password are not
    ''' picked up.
    ''' </summary>
    Private ReadOnly Property SecurePassword() As SecureString
        Get
            If _password Is Nothing Then
                _password = ToSecureString(s_Password)
            End If
            Return _password
        End Get
    End Property

    Dim spClientContext As ClientContext = Nothing
    Dim spWeb As Web = Nothing

    ''' <summary>
    ''' Writes the file under s_DefaultTempFolder and records its path in filePath. "%20" becomes a
    ''' space, so "My%20File.docx" is saved as "My File.docx". Errors are passed on to the caller.
    ''' </summary>
    Public Sub DownloadFile(ByRef fileUrl As String)
        Using sourceStream As Stream = GetFile()
            Dim fileName As String = Path.GetFileName(fileUrl)
            filePath = Path.Combine(s_DefaultTempFolder, fileName)
            filePath = filePath.Replace("%20", " ")
            Using outputStream As FileStream = System.IO.File.Create(filePath, CInt(sourceStream.Length))
                Dim bytesInStream As Byte() = New Byte(CInt(sourceStream.Length - 1)) {}
                ' A single Read is enough because GetFile returns a MemoryStream holding the
                ' whole file.
                sourceStream.Read(bytesInStream, 0, bytesInStream.Length)
                outputStream.Write(bytesInStream, 0, bytesInStream.Length)
            End Using
        End Using
    End Sub

    Public Sub DownloadOnPremiseFile(ByRef fileUrl As String)

        Dim _FileName As String = Path.GetFileName(fileUrl)
        filePath = Path.Combine(s_DefaultTempFolder, _FileName)

        myWebClient.DownloadFile(fileUrl, filePath)
    End Sub

    ''' <summary>
    ''' spWeb and spClientContext must be set before this runs. On a failed query it shows the
    ''' message and returns Nothing.
    ''' </summary>
    Public Function GetFile() As Stream
        Dim spFile As Microsoft.SharePoint.Client.File
        Dim serverRegex As New System.Text.RegularExpressions.Regex(s_ServerURL, System.Text.RegularExpressions.RegexOptions.IgnoreCase)
        Dim siteRelativeUrl As String = serverRegex.Replace(fileUrl, String.Empty)
        Dim fileServerRelUrl As String = CombineUrl(spWeb.ServerRelativeUrl, siteRelativeUrl)
        spFile = spWeb.GetFileByServerRelativeUrl(fileServerRelUrl)
        spClientContext.Load(spFile)
        ' Nothing is fetched until ExecuteQuery runs, so streamResult.Value is empty before that.
        Dim streamResult = spFile.OpenBinaryStream()

        Try
            spClientContext.ExecuteQuery()
        Catch ex As Exception
            ' handle error
            MsgBox(ex.Message)
            Exit Function
        End Try

        Using serverStream As Stream = streamResult.Value
            Return ReadFully(serverStream)
        End Using

    End Function

    ''' <summary>
    ''' Connects to s_ServerURL with s_Username and s_Password, then shows the progress dialog, whose background
    ''' worker converts the selected topics' hyperlinks.
    ''' </summary>
    Public Sub StartConversion()
        Directory.CreateDirectory(s_DefaultTempFolder)

        If bool_ServerIsOffice365 = True Then
            spClientContext = GetContextObject()
            spWeb = spClientContext.Web
            ' ServerRelativeUrl must be loaded before GetFile reads it.
            spClientContext.Load(spWeb)
            spClientContext.ExecuteQuery()
        Else
            myWebClient.Credentials = New NetworkCredential(s_Username, s_Password)
        End If

        Dim F_Progress As New F_BGW_ConversionProgress
        F_Progress.ShowDialog()
        F_Progress.Dispose()
    End Sub

    Public Function CombineUrl(path1 As String, path2 As String) As String
        ' Joins with exactly one slash: "/sites/a/" and "/Docs" give "/sites/a/Docs".
        Return path1.TrimEnd("/"c) + "/" + path2.TrimStart("/"c)
    End Function
    Private Function GetContextObject() As ClientContext
        Dim _ctx As ClientContext = New ClientContext(s_ServerURL)
        Try
            _ctx.Credentials = New SharePointOnlineCredentials(s_Username, SecurePassword)
        Catch ex As Exception
        End Try

        Return _ctx
    End Function
    Private Function ReadFully(input As Stream) As Stream
        Dim buffer As Byte() = New Byte(16383) {}

        Using ms As New MemoryStream()

            Dim read As Integer = input.Read(buffer, 0, buffer.Length)

            While read > 0
                ms.Write(buffer, 0, read)
                read = input.Read(buffer, 0, buffer.Length)
            End While

            Return New MemoryStream(ms.ToArray())

        End Using
    End Function
    Private Function ToSecureString(password As String) As SecureString
        ' Copies the password's characters into a new secure string.
        Dim pwd As New SecureString
        For Each c As Char In password.ToCharArray()
            pwd.AppendChar(c)
        Next
        Return pwd
    End Function
    Public Function FileTypeIncluded(ByRef fileUrl As String) As Boolean

        ' The list holds extensions without their dot, such as "html, htm, css". Each is matched
        ' whole, so "doc" does not pass if the list contains "docx". A name with no extension
        ' gives "", which always passes.
        Dim fileExtension As String = Path.GetExtension(fileUrl).TrimStart("."c).ToLower

        If fileExtension.Length = 0 OrElse GetFileTypes().ToLower.Split(","c).Select(Function(t) t.Trim()).Contains(fileExtension) Then
            Return True
        Else
            Return False
        End If

    End Function

End Module
End Namespace
