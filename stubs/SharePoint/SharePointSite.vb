' Stand-in for a SharePoint site: a small HTTP server on 127.0.0.1 that serves the files of a folder, for the host
' example and the tests. Sign-in is not rebuilt.
Imports System.IO
Imports System.Net

Namespace Stubs

    Public Class SharePointSite
        Implements IDisposable

        Private ReadOnly _listener As New HttpListener
        Private ReadOnly _folder As String

        Public ReadOnly Property Url As String

        Public Sub New(ByVal folder As String, ByVal port As Integer)
            _folder = folder
            Url = "http://127.0.0.1:" & port
            _listener.Prefixes.Add(Url & "/")
            _listener.Start()
            _listener.BeginGetContext(AddressOf Serve, Nothing)
        End Sub

        Private Sub Serve(ByVal pending As IAsyncResult)
            Dim context As HttpListenerContext
            Try
                context = _listener.EndGetContext(pending)
            Catch ex As Exception
                Return ' stopped
            End Try
            _listener.BeginGetContext(AddressOf Serve, Nothing)

            ' Only the URL path is used: any method, query string or header gets the same file
            ' bytes or a 404, unlike a real SharePoint site.
            Dim file As String = Path.Combine(_folder, Uri.UnescapeDataString(context.Request.Url.AbsolutePath).TrimStart("/"c))
            If IO.File.Exists(file) Then
                Dim data As Byte() = IO.File.ReadAllBytes(file)
                context.Response.ContentLength64 = data.Length
                context.Response.OutputStream.Write(data, 0, data.Length)
            Else
                context.Response.StatusCode = 404
            End If
            context.Response.Close()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            _listener.Close()
        End Sub
    End Class

End Namespace
