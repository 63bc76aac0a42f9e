' The host example: it plays the host's part with the stand-in host (stubs/MindManager). It serves a few files from
' the stand-in SharePoint site, builds a small map of SharePoint items, loads the add-in, runs the ribbon command
' named on the command line, prints the map, and unloads the add-in.
Imports System.Configuration
Imports System.IO
Imports Extensibility
Imports Mindjet.MindManager.Interop

Module Program

    ''' <summary>
    ''' Maps each command-line word to the host command name that `host.Commands` is looked up by.
    ''' The keys also build the usage text and decide which arguments are valid. The default string
    ''' comparer is case-sensitive, so "Convert" is rejected.
    ''' </summary>
    Private ReadOnly CommandNames As New Dictionary(Of String, String) From {
        {"convert", "c_ConvertHyperlinks"}, {"highlight", "c_HighlightCheckedOutDocuments"},
        {"sort", "c_SortByPropertyValue"}, {"filter", "c_FilterByPropertyValue"},
        {"settings", "c_Settings"}, {"guide", "c_UserGuide"}}

    ''' <summary>
    ''' The return value is the exit code: 2 for a usage error, otherwise 0. With no argument, the
    ''' add-in is still loaded and unloaded and the map is printed, but no command runs.
    ''' </summary>
    Function Main(ByVal args As String()) As Integer
        If args.Length > 1 OrElse (args.Length = 1 AndAlso Not CommandNames.ContainsKey(args(0))) Then
            Console.WriteLine("Usage: Example.exe [" & String.Join("|", CommandNames.Keys) & "]")
            Return 2
        End If

        ' `BuildMap` embeds Shared Documents\Project-Plan-draft.txt from this folder, and
        ' `Attachments.Add` reads the file, so a missing file throws before the add-in is loaded.
        Dim siteFolder As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "site")
        ' The Using block disposes the site only after the add-in has unloaded, so the site serves
        ' files for the whole run.
        Using site As New Stubs.SharePointSite(siteFolder, CInt(ConfigurationManager.AppSettings("SitePort")))
            Dim host As New Application
            ' `Documents.Add` also makes the new map the active document, which is why
            ' `host.ActiveDocument` further down prints this same map.
            Dim map As Document = host.Documents.Add()
            Dim documents As Topic = BuildMap(map, site.Url, siteFolder)

            Dim addIn As New CydeTor.Connect
            ' `OnConnection` calls `CreateRibbonMenuItems`, so the command lookup below must come
            ' after it. With `ClsLicense` as shown, the licence is never valid, so `ForceSplash`
            ' is always true and the modal splash blocks here until it is closed.
            addIn.OnConnection(host, ext_ConnectMode.ext_cm_Startup, Nothing, Nothing)
            addIn.OnStartupComplete(Nothing)

            If args.Length = 1 Then
                ' Convert works on the selected items; the other commands on the Documents topic.
                If args(0) = "convert" Then
                    ' `SubTopics` leaves filtered topics out, so only the visible items are
                    ' selected. Here that is all four children of Documents, including the plain
                    ' "Meeting notes" topic.
                    map.Selection.AddRange(documents.SubTopics.Cast(Of Topic))
                Else
                    map.Selection.Add(documents)
                End If
                ' `Execute` raises `UpdateState` first and returns False without raising Click
                ' when the add-in leaves the command disabled.
                Dim ran As Boolean = host.Commands(CommandNames(args(0))).Execute()
                Console.WriteLine(args(0) & If(ran, " ran", " is disabled"))
            End If

            Console.WriteLine("Active map:")
            PrintTopic(host.ActiveDocument, host.ActiveDocument.CentralTopic, 1)

            ' A failure to unload is reported instead of thrown, so the site is still disposed and
            ' the exit code stays 0.
            Try
                addIn.OnDisconnection(ext_DisconnectMode.ext_dm_HostShutdown, Nothing)
            Catch ex As Exception
                Console.WriteLine("Host log: the add-in failed to unload: " & ex.GetType().Name & ": " & ex.Message)
            End Try
        End Using
        Return 0
    End Function

    Private Function BuildMap(ByVal map As Document, ByVal siteUrl As String, ByVal siteFolder As String) As Topic
        map.CentralTopic.Text = "Team Site"
        Dim documents As Topic = map.CentralTopic.AddSubTopic("Documents")
        Dim plan As Topic = AddItem(documents, siteUrl, "Project Plan", "Project-Plan.txt", "3", "2026-03-01", "alice")
        plan.Attachments.Add(Path.Combine(siteFolder, "Shared Documents", "Project-Plan-draft.txt"))
        ' Checked in since an earlier highlight, which left its boundary.
        AddItem(documents, siteUrl, "budget", "Budget.csv", "12", "2025-11-20", "").CreateBoundary()
        AddItem(documents, siteUrl, "Intranet Home", "Intranet.htm", "1", "2026-06-15", "")
        documents.AddSubTopic("Meeting notes")
        Return documents
    End Function

    Private Function AddItem(ByVal parent As Topic, ByVal siteUrl As String, ByVal title As String, ByVal file As String,
                             ByVal version As String, ByVal modified As String, ByVal checkedOutTo As String) As Topic
        Dim item As Topic = parent.AddSubTopic(title)
        ' The attribute namespace the add-in reads holds the site URL. The hyperlink points into
        ' the Shared Documents library with the space percent-encoded, for example site URL +
        ' "/Shared%20Documents/Budget.csv".
        item(CydeTor.s_MindjetSharePointCustomAttributes).SetAttributeValue("ItemURL", siteUrl)
        item.Hyperlinks.Add(New Hyperlink With {.Address = siteUrl & "/Shared%20Documents/" & file})
        ' Every value is stored as text and only tagged with its format type. An empty
        ' `checkedOutTo` still adds a "Checked Out To" property, with an empty value.
        item.DataContainer.CustomProperties.CustomPropertyCollection.AddRange({
            New CustomProperty("Title", title, MmCustomPropertyFormatType.mmCustomPropertyFormatTypeText),
            New CustomProperty("Version", version, MmCustomPropertyFormatType.mmCustomPropertyFormatTypeInteger),
            New CustomProperty("Modified", modified, MmCustomPropertyFormatType.mmCustomPropertyFormatTypeDate),
            New CustomProperty("Checked Out To", checkedOutTo, MmCustomPropertyFormatType.mmCustomPropertyFormatTypeText)})
        Return item
    End Function

    Private Sub PrintTopic(ByVal map As Document, ByVal topic As Topic, ByVal depth As Integer)
        ' The indent is two spaces per level: the central topic at depth 1 gets two spaces, and
        ' its subtopics get four.
        Dim line As String = New String(" "c, depth * 2) & "- " & topic.Text
        For Each prop As CustomProperty In topic.DataContainer.CustomProperties.CustomPropertyCollection
            line &= " [" & prop.CustomPropertyName & ": " & prop.DisplayValue & "]"
        Next
        If topic.Icons.Count > 0 Then line &= " icons: " & topic.Icons.Count
        If topic.Boundary IsNot Nothing Then line &= " boundary: " & topic.Boundary.Shape.ToString() & ", " & topic.Boundary.LineDashStyle.ToString()
        If topic.Filtered Then line &= " (filtered)"
        ' A level of detail of -1 is shown as expanded, and the default of 0 shows nothing.
        If topic.LevelOfDetail = -1 Then line &= " (expanded)"
        ' `Contains` compares topics by reference, because `Topic` does not override `Equals`.
        If map.Selection.Contains(topic) Then line &= " (selected)"
        For Each attachment As Attachment In topic.Attachments
            line &= " attachment: " & attachment.FileName & " (" & attachment.Data.Length & " bytes)"
        Next
        Console.WriteLine(line)
        ' `AllSubTopics` includes filtered topics, so they are printed with the "(filtered)" mark
        ' instead of being dropped.
        For Each child As Topic In topic.AllSubTopics
            PrintTopic(map, child, depth + 1)
        Next
    End Sub

End Module
