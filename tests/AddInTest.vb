Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports Extensibility
Imports Microsoft.Win32
Imports Mindjet.MindManager.Interop
Imports Xunit

' The add-in keeps module state and registry settings: one test at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Plays the host and the user: each test starts from clean settings with a new host holding a map whose main
''' topic "Documents" gets the test's SharePoint items, and answers the add-in's dialogs as a user would.
''' </summary>
Public MustInherit Class AddInTest
    Implements IDisposable

    Private Shared ReadOnly TestFolder As String = Path.Combine(Path.GetTempPath(), "spa-tests-" & Process.GetCurrentProcess().Id)
    Protected Shared ReadOnly SiteFolder As String = CreateFolder("site")
    ''' <summary>Where the tests and the add-in's Images and Resources folders were built.</summary>
    Protected Shared ReadOnly OutputFolder As String = Path.GetDirectoryName(GetType(AddInTest).Assembly.Location)
    Protected Shared ReadOnly Site As Stubs.SharePointSite = StartSite()
    ''' <summary>What went wrong while a dialog was answered, raised again when the test ends.</summary>
    Private Shared ReadOnly AnswerFailures As New List(Of Exception)

    Protected ReadOnly Host As New Application
    Protected ReadOnly Map As Document
    Protected ReadOnly Documents As Topic
    Protected ReadOnly AddIn As New CydeTor.Connect
    ''' <summary>The captions of the message boxes shown (and of the runtime's error dialogs), each closed as soon as
    ''' it shows.</summary>
    Protected ReadOnly Messages As New List(Of String)
    Private ReadOnly _messageWatch As New Timer With {.Interval = 20}
    Private ReadOnly _watches As New List(Of Timer) From {_messageWatch}

    Protected Sub New()
        ' Mono caches each registry key that was opened, so each is deleted by its own name.
        For Each key As String In {CydeTor.SpaRegistrySettingsKey, CydeTor.SpaRegistryServerListKey & "\" & Site.Url,
                                   CydeTor.SpaRegistryServerListKey, My.Resources.T_RegKeyOptions, "Software\Norritro"}
            Registry.CurrentUser.DeleteSubKeyTree(key, False)
        Next
        Map = Host.Documents.Add()
        Documents = Map.CentralTopic.AddSubTopic("Documents")
        AddHandler _messageWatch.Tick,
            Sub()
                For Each box As Form In OpenForms().Where(Function(f) f.GetType().Name = "MessageBoxForm" OrElse TypeOf f Is ThreadExceptionDialog)
                    Messages.Add(box.Text)
                    box.Close()
                Next
            End Sub
        _messageWatch.Start()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        _watches.ForEach(Sub(w) w.Dispose())
        Dim failure As Exception = AnswerFailures.FirstOrDefault()
        AnswerFailures.Clear()
        If failure IsNot Nothing Then Throw New Exception("Answering a dialog failed", failure)
    End Sub

    ''' <summary>Loads the add-in as the host does; the splash, shown at every start while unlicensed, is continued
    ''' unless the test answers it.</summary>
    Protected Sub Load(Optional ByVal splash As Boolean = False)
        If Not splash Then WhenShown(Of CydeTor.F_Splash)(Sub(s) s.btnContinue.PerformClick())
        AddIn.OnConnection(Host, ext_ConnectMode.ext_cm_Startup, Nothing, Nothing)
    End Sub

    ''' <summary>A ribbon click on the add-in's command; False when the command was disabled.</summary>
    Protected Function Click(ByVal command As String) As Boolean
        Return Host.Commands(command).Execute()
    End Function

    ''' <summary>A SharePoint item under Documents, linked to a file on the site.</summary>
    Protected Function AddItem(ByVal text As String, ByVal file As String, ByVal ParamArray properties As CustomProperty()) As Topic
        Dim item As Topic = Documents.AddSubTopic(text)
        item(CydeTor.s_MindjetSharePointCustomAttributes).SetAttributeValue("ItemURL", Site.Url)
        If file IsNot Nothing Then item.Hyperlinks.Add(New Hyperlink With {.Address = Site.Url & "/" & file})
        item.DataContainer.CustomProperties.CustomPropertyCollection.AddRange(properties)
        Return item
    End Function

    Protected Shared Function Prop(ByVal name As String, ByVal value As String, Optional ByVal type As MmCustomPropertyFormatType = MmCustomPropertyFormatType.mmCustomPropertyFormatTypeText) As CustomProperty
        Return New CustomProperty(name, value, type)
    End Function

    Protected Shared Function Texts(ByVal topics As IEnumerable) As String
        Return String.Join(", ", topics.Cast(Of Topic)().Select(Function(t) t.Text))
    End Function

    Protected Shared Function OpenForms() As List(Of Form)
        Return System.Windows.Forms.Application.OpenForms.Cast(Of Form)().ToList()
    End Function

    ''' <summary>
    ''' Answers the next visible form of type T as soon as it shows. When none shows within 30 seconds, or the answer
    ''' fails, every open form is closed, so that the test fails instead of waiting for ever.
    ''' </summary>
    Protected Sub WhenShown(Of T As Form)(ByVal answer As Action(Of T))
        Dim watch As New Timer With {.Interval = 20}
        _watches.Add(watch)
        Dim clock As Stopwatch = Stopwatch.StartNew()
        AddHandler watch.Tick,
            Sub()
                Dim form As T = OpenForms().OfType(Of T)().FirstOrDefault(Function(f) f.Visible)
                If form Is Nothing AndAlso clock.Elapsed.TotalSeconds < 30 Then Return
                watch.Dispose()
                Try
                    If form Is Nothing Then Throw New TimeoutException(GetType(T).Name & " was not shown")
                    answer(form)
                Catch ex As Exception
                    AnswerFailures.Add(ex)
                    OpenForms().ForEach(Sub(f) f.Close())
                End Try
            End Sub
        watch.Start()
    End Sub

    Private Shared Function CreateFolder(ByVal name As String) As String
        Return Directory.CreateDirectory(Path.Combine(TestFolder, name)).FullName
    End Function

    Private Shared Function StartSite() As Stubs.SharePointSite
        File.WriteAllText(Path.Combine(SiteFolder, "Plan.txt"), "the plan")
        File.WriteAllText(Path.Combine(SiteFolder, "Budget.csv"), "item,amount")
        File.WriteAllText(Path.Combine(SiteFolder, "Home.htm"), "<html/>")
        Dim probe As New TcpListener(IPAddress.Loopback, 0)
        probe.Start()
        Dim port As Integer = CType(probe.LocalEndpoint, IPEndPoint).Port
        probe.Stop()
        Return New Stubs.SharePointSite(SiteFolder, port)
    End Function

End Class
