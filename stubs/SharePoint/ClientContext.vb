' Stand-in for the SharePoint client library (Microsoft.SharePoint.Client), which NuGet doesn't serve here: a
' ClientContext that, when its query runs, loads the objects asked for and fetches the files asked for over HTTP
' from the site's host with the context's credentials. Sign-in is not rebuilt: the credentials are carried, not
' checked.
Imports System.IO
Imports System.Net
Imports System.Security

Namespace Microsoft.SharePoint.Client

    Public MustInherit Class ClientObject
        Protected ReadOnly Context As ClientContext
        Friend Loaded As Boolean

        Protected Sub New(ByVal context As ClientContext)
            Me.Context = context
        End Sub
    End Class

    Public Class ClientContext
        Private ReadOnly _loads As New List(Of ClientObject)
        Private ReadOnly _fetches As New Dictionary(Of String, ClientResult(Of Stream))

        Public ReadOnly Property Url As Uri
        Public ReadOnly Property Web As Web
        Public Property Credentials As ICredentials

        Public Sub New(ByVal webFullUrl As String)
            Url = New Uri(webFullUrl)
            Web = New Web(Me)
        End Sub

        Public Sub Load(Of T As ClientObject)(ByVal clientObject As T)
            _loads.Add(clientObject)
        End Sub

        Friend Sub Fetch(ByVal serverRelativeUrl As String, ByVal result As ClientResult(Of Stream))
            _fetches(serverRelativeUrl) = result
        End Sub

        ''' <summary>Runs what was asked for since the last query; an HTTP error throws.</summary>
        Public Sub ExecuteQuery()
            _loads.ForEach(Sub(o) o.Loaded = True)
            _loads.Clear()
            Using client As New WebClient With {.Credentials = Credentials}
                For Each fetch As KeyValuePair(Of String, ClientResult(Of Stream)) In _fetches
                    fetch.Value.Value = New MemoryStream(client.DownloadData(New Uri(Url, fetch.Key)))
                Next
            End Using
            _fetches.Clear()
        End Sub
    End Class

    Public Class Web
        Inherits ClientObject

        Friend Sub New(ByVal context As ClientContext)
            MyBase.New(context)
        End Sub

        ''' <summary>The site's path; like the client library, it must be loaded by a query first.</summary>
        Public ReadOnly Property ServerRelativeUrl As String
            Get
                If Not Loaded Then Throw New InvalidOperationException("The property or field 'ServerRelativeUrl' has not been initialized. It has not been requested or the request has not been executed.")
                Return Context.Url.AbsolutePath
            End Get
        End Property

        Public Function GetFileByServerRelativeUrl(ByVal serverRelativeUrl As String) As File
            Return New File(Context, serverRelativeUrl)
        End Function
    End Class

    Public Class File
        Inherits ClientObject

        Private ReadOnly _serverRelativeUrl As String

        Friend Sub New(ByVal context As ClientContext, ByVal serverRelativeUrl As String)
            MyBase.New(context)
            _serverRelativeUrl = serverRelativeUrl
        End Sub

        ''' <summary>The file's content, filled in when the query runs.</summary>
        Public Function OpenBinaryStream() As ClientResult(Of Stream)
            Dim result As New ClientResult(Of Stream)
            Context.Fetch(_serverRelativeUrl, result)
            Return result
        End Function
    End Class

    Public Class ClientResult(Of T)
        Public Property Value As T
    End Class

    Public Class SharePointOnlineCredentials
        Implements ICredentials

        Private ReadOnly _credential As NetworkCredential

        Public Sub New(ByVal username As String, ByVal password As SecureString)
            _credential = New NetworkCredential(username, password)
        End Sub

        Public Function GetCredential(ByVal uri As Uri, ByVal authType As String) As NetworkCredential Implements ICredentials.GetCredential
            Return _credential
        End Function
    End Class

End Namespace
