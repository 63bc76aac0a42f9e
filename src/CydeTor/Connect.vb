Imports Extensibility
Imports System.Runtime.InteropServices

Namespace CydeTor
''' <summary>
''' The add-in itself: the host creates it by its ProgId and calls it through IDTExtensibility2.
''' </summary>
<ComVisible(True), ProgId("CydeTor.Connect")>
Public Class Connect
    Implements IDTExtensibility2

    ''' <summary>
    ''' The host's Application, kept while the add-in is loaded.
    ''' </summary>
    Public Shared o_OsaMm As Mindjet.MindManager.Interop.Application

    Public Sub OnConnection(ByVal Application As Object, ByVal ConnectMode As ext_ConnectMode, ByVal AddInInst As Object, ByRef custom As Array) Implements IDTExtensibility2.OnConnection
        o_OsaMm = Application

        CreateRegistrySettings()

        If OOptions.ShowSplash Or OOptions.ForceSplash Then
            Dim F_SplashScreen As New F_Splash
            F_SplashScreen.ShowDialog()
            F_SplashScreen.Dispose()
        End If

        CreateRibbonMenuItems()
    End Sub

    Public Sub OnDisconnection(ByVal RemoveMode As ext_DisconnectMode, ByRef custom As Array) Implements IDTExtensibility2.OnDisconnection
        DestroyRibbonMenuItems()
    End Sub

    Public Sub OnAddInsUpdate(ByRef custom As Array) Implements IDTExtensibility2.OnAddInsUpdate
    End Sub

    Public Sub OnStartupComplete(ByRef custom As Array) Implements IDTExtensibility2.OnStartupComplete
    End Sub

    Public Sub OnBeginShutdown(ByRef custom As Array) Implements IDTExtensibility2.OnBeginShutdown
    End Sub

End Class
End Namespace
