Imports System.IO
Imports Mindjet.MindManager.Interop
Imports Xunit

Public Class MapCommandTests
    Inherits AddInTest

    ''' <summary>
    ''' Aliases for the property types; the brackets let Date be used as a name.
    ''' </summary>
    Private Const Text As MmCustomPropertyFormatType = MmCustomPropertyFormatType.mmCustomPropertyFormatTypeText
    Private Const Number As MmCustomPropertyFormatType = MmCustomPropertyFormatType.mmCustomPropertyFormatTypeInteger
    Private Const [Date] As MmCustomPropertyFormatType = MmCustomPropertyFormatType.mmCustomPropertyFormatTypeDate

    <Fact>
    Public Sub Highlight_MarksCheckedOutItems_AndUnmarksThemOnceCheckedIn()
        ' Items are added before Load; only a non-empty 'Checked Out To' value counts as checked
        ' out.
        Dim alice As Topic = AddItem("Alice's", Nothing, Prop("Checked Out To", "alice"))
        Dim free As Topic = AddItem("Free", Nothing, Prop("Checked Out To", ""))
        Load()
        Assert.True(Click("c_HighlightCheckedOutDocuments"))

        Assert.True(alice.AllIcons.HasCustomIcon(CydeTor.str_CheckedOutDocumentIconSignature))
        Assert.Equal(MmBoundaryShape.mmBoundaryShapeRectangle, alice.Boundary.Shape)
        Assert.Equal(MmLineDashStyle.mmLineDashStyleLongDash, alice.Boundary.LineDashStyle)
        ' FromArgb takes alpha first, so the fill is expected half see-through (alpha 125 of 255).
        Assert.Equal(System.Drawing.Color.FromArgb(125, 255, 255, 150), alice.Boundary.FillColor.Value)
        Assert.Empty(free.Icons)
        Assert.Null(free.Boundary)
        ' Highlighting puts its marker into one marker group named after the add-in.
        Assert.Equal({"SharePoint Accelerator"}, Map.MapMarkerGroups.Select(Function(g) g.Name))

        ' Clearing the value tests the other direction: a second run removes icon and boundary and
        ' adds no second marker group.
        alice.DataContainer.CustomProperties.CustomPropertyCollection(0).DisplayValue = ""
        Assert.True(Click("c_HighlightCheckedOutDocuments"))
        Assert.Empty(alice.Icons)
        Assert.Null(alice.Boundary)
        Assert.Single(Map.MapMarkerGroups)
        Assert.Empty(Messages)
    End Sub

    <Fact>
    Public Sub Settings_AreSavedByTheDialog_AndHighlightFollowsThem()
        Dim alice As Topic = AddItem("Alice's", Nothing, Prop("Checked Out To", "alice"))
        Load()
        Dim shownChecked As Boolean
        WhenShown(Of CydeTor.F_Settings)(
            Sub(dialog)
                ' Clean settings from the base constructor show both options checked; only the
                ' boundary is turned off before saving.
                shownChecked = dialog.cbxCheckedOutMarker.Checked AndAlso dialog.cbxCheckedOutBoundary.Checked
                dialog.cbxCheckedOutBoundary.Checked = False
                dialog.btnSave.PerformClick()
            End Sub)
        Assert.True(Click("c_Settings"))
        Assert.True(shownChecked)
        Assert.True(CydeTor.GetCheckedOutMapMarker())
        Assert.False(CydeTor.GetCheckedOutBoundary())

        ' With the marker on and the boundary off, highlighting gives one icon and no boundary,
        ' and the icon goes once the item is checked in.
        Assert.True(Click("c_HighlightCheckedOutDocuments"))
        Assert.Single(alice.Icons)
        Assert.Null(alice.Boundary)
        alice.DataContainer.CustomProperties.CustomPropertyCollection(0).DisplayValue = ""
        Assert.True(Click("c_HighlightCheckedOutDocuments"))
        Assert.Empty(alice.Icons)

        ' Unchecking and closing without saving must leave the stored marker setting on.
        WhenShown(Of CydeTor.F_Settings)(
            Sub(dialog)
                dialog.cbxCheckedOutMarker.Checked = False
                dialog.btnClose.PerformClick()
            End Sub)
        Assert.True(Click("c_Settings"))
        Assert.True(CydeTor.GetCheckedOutMapMarker())

        ' The reverse: boundary only, so a checked-out item gets a boundary and no icon, and the
        ' boundary goes when the value is cleared.
        WhenShown(Of CydeTor.F_Settings)(
            Sub(dialog)
                dialog.cbxCheckedOutMarker.Checked = False
                dialog.cbxCheckedOutBoundary.Checked = True
                dialog.btnSave.PerformClick()
            End Sub)
        Assert.True(Click("c_Settings"))
        alice.DataContainer.CustomProperties.CustomPropertyCollection(0).DisplayValue = "alice"
        Assert.True(Click("c_HighlightCheckedOutDocuments"))
        Assert.Empty(alice.Icons)
        Assert.NotNull(alice.Boundary)
        alice.DataContainer.CustomProperties.CustomPropertyCollection(0).DisplayValue = ""
        Assert.True(Click("c_HighlightCheckedOutDocuments"))
        Assert.Null(alice.Boundary)
        Assert.Empty(Messages)
    End Sub

    ''' <summary>Sorts the Documents subtopics in the dialog, as a user would, and gives their order.</summary>
    Private Function Sort(ByVal propertyName As String, ByVal ascending As Boolean) As String
        ' Set by the dialog answer and read after Click returns.
        Dim offered As String = Nothing
        WhenShown(Of CydeTor.F_SortByProperty)(
            Sub(dialog)
                offered = String.Join(", ", dialog.cbxPropertyList.Items.Cast(Of String)())
                dialog.cbxPropertyList.SelectedItem = propertyName
                If ascending Then dialog.rbSortAsc.Checked = True Else dialog.rbSortDesc.Checked = True
                ' btnSort must already be enabled once a property and a direction are chosen.
                Assert.True(dialog.btnSort.Enabled)
                dialog.btnSort.PerformClick()
            End Sub)
        Assert.True(Click("c_SortByPropertyValue"))
        ' Each property name is offered once, though several items carry it.
        Assert.Equal("Title, Size, Due", offered)
        Return Texts(Documents.SubTopics)
    End Function

    <Fact>
    Public Sub Sort_OrdersSubtopicsByTextNumberAndDate_OtherTopicsFirst()
        Documents.AddSubTopic("Not synced")
        AddItem("B", Nothing, Prop("Title", "beta", Text), Prop("Size", "10", Number), Prop("Due", "2026-01-05", [Date]))
        AddItem("No props", Nothing)
        AddItem("A", Nothing, Prop("Title", "alpha", Text), Prop("Size", "9", Number), Prop("Due", "2026-02-01", [Date]))
        AddItem("C", Nothing, Prop("Title", "gamma", Text), Prop("Size", "100", Number), Prop("Due", "2025-12-31", [Date]))
        Map.Selection.Add(Documents)
        Load()

        ' 'Not synced', lacking the SharePoint attribute, stays first in every sort; 'No props'
        ' goes last when ascending.
        Assert.Equal("Not synced, A, B, C, No props", Sort("Title", ascending:=True))
        ' Size sorts as numbers: 9, 10, 100 gives A, B, C, where text order would give B ("10"), C
        ' ("100"), A ("9").
        Assert.Equal("Not synced, A, B, C, No props", Sort("Size", ascending:=True))
        ' Descending reverses the items with values and puts 'No props' ahead of them; the last
        ' direction is saved, so GetSortAtoZ reads False.
        Assert.Equal("Not synced, No props, C, B, A", Sort("Size", ascending:=False))
        Assert.False(CydeTor.GetSortAtoZ())
        ' Due ascending: 2025-12-31, 2026-01-05, 2026-02-01 gives C, B, A.
        Assert.Equal("Not synced, C, B, A, No props", Sort("Due", ascending:=True))

        ' Where dates are written in another calendar and language, a missing date still goes last.
        Dim culture As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("ar-SA")
        Try
            For Each due As CustomProperty In Documents.SubTopics.Cast(Of Topic)().SelectMany(Function(t) t.DataContainer.CustomProperties.CustomPropertyCollection).Where(Function(p) p.CustomPropertyName = "Due")
                ' Each ISO date is rewritten in the current culture's short date form, so the sort
                ' must read the dates in that culture to keep C, B, A.
                due.DisplayValue = Date.Parse(due.DisplayValue, Globalization.CultureInfo.InvariantCulture).ToShortDateString()
            Next
            Assert.Equal("Not synced, C, B, A, No props", Sort("Due", ascending:=True))
        Finally
            ' Restored even when the sort fails, so later code runs under the original culture.
            Threading.Thread.CurrentThread.CurrentCulture = culture
        End Try
        Assert.Empty(Messages)
    End Sub

    ''' <summary>Filters in the dialog, as a user would.</summary>
    Private Sub Filter(ByVal propertyName As String, ByVal value As String, ByVal ignoreCase As Boolean, ByVal showFiltered As Boolean)
        WhenShown(Of CydeTor.F_FilterByProperty)(
            Sub(dialog)
                ' OnDropDown is a protected ComboBox method, so reflection raises the DropDown
                ' event as a user opening the list would, letting any handler that fills the list
                ' run first.
                dialog.cbxPropertyList.GetType().GetMethod("OnDropDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).
                    Invoke(dialog.cbxPropertyList, {EventArgs.Empty})
                dialog.cbxPropertyList.SelectedItem = propertyName
                dialog.cbxValues.SelectedItem = value
                dialog.cbxIgnoreCase.Checked = ignoreCase
                If showFiltered Then dialog.rbShowFiltered.Checked = True Else dialog.rbHideFiltered.Checked = True
                Assert.True(dialog.btnFilter.Enabled)
                dialog.btnFilter.PerformClick()
            End Sub)
        Assert.True(Click("c_FilterByPropertyValue"))
    End Sub

    <Fact>
    Public Sub Filter_LeavesTheMatchesVisibleAndSelected_AndExpandsTheirAncestors()
        ' Folder itself matches only Bob, but its child Nested holds ALICE, so Folder must stay
        ' visible as an ancestor when case is ignored.
        Dim folder As Topic = AddItem("Folder", Nothing, Prop("Owner", "Bob"))
        Dim nested As Topic = folder.AddSubTopic("Nested")
        nested(CydeTor.s_MindjetSharePointCustomAttributes).SetAttributeValue("ItemURL", Site.Url)
        nested.DataContainer.CustomProperties.CustomPropertyCollection.Add(Prop("Owner", "ALICE"))
        AddItem("Alice's", Nothing, Prop("Owner", "alice"))
        AddItem("Bob's", Nothing, Prop("Owner", "Bob"))
        ' Notes has no SharePoint attribute: showing the matches hides it, hiding them leaves it
        ' visible and selected.
        Documents.AddSubTopic("Notes")
        Load()
        Dim visible As Func(Of String) = Function() Texts(Map.Range(MmRange.mmRangeAllTopics))

        Filter("Owner", "alice", ignoreCase:=True, showFiltered:=True)
        ' Ignoring case, both alice and ALICE match; Folder shows only as Nested's ancestor, and
        ' Bob's and Notes are hidden.
        Assert.Equal("Central Topic, Documents, Folder, Nested, Alice's", visible())
        ' Only the matches are selected, not the ancestors kept visible for them.
        Assert.Equal("Nested, Alice's", Texts(Map.Selection))
        ' Folder, the ancestor of a match, is expected at LevelOfDetail -1.
        Assert.Equal(-1, folder.LevelOfDetail)

        Filter("Owner", "alice", ignoreCase:=False, showFiltered:=True)
        ' Case-sensitive, ALICE no longer matches, so Folder and Nested are hidden too.
        Assert.Equal("Central Topic, Documents, Alice's", visible())

        ' The dialog offers the values of the topics still visible.
        Filter("Owner", "alice", ignoreCase:=False, showFiltered:=False)
        ' Hiding the matches brings back all but Alice's and selects the shown topics below the
        ' central topic.
        Assert.Equal("Central Topic, Documents, Folder, Nested, Bob's, Notes", visible())
        Assert.Equal("Documents, Folder, Nested, Bob's, Notes", Texts(Map.Selection))
        Assert.Empty(Messages)
    End Sub

    <Fact>
    Public Sub UserGuide_OpensTheGuideMap()
        Load()
        Assert.True(Click("c_UserGuide"))
        ' The guide opens as a second map beside the test's own.
        Assert.Equal("SharePoint Accelerator User Guide", Host.ActiveDocument.CentralTopic.Text)
        Assert.Equal(2, Host.Documents.Count)

        Dim guide As String = Path.Combine(OutputFolder, "Resources", "SharePoint Accelerator User Guide.mmap")
        ' With the guide moved away the click must show one message and open no map; Finally moves
        ' it back so other tests find it.
        File.Move(guide, guide & ".away")
        Try
            Assert.True(Click("c_UserGuide"))
        Finally
            File.Move(guide & ".away", guide)
        End Try
        Assert.Single(Messages)
        Assert.Equal(2, Host.Documents.Count)
    End Sub

    <Fact>
    Public Sub MapCommands_AreDisabledUntilTheMapHasSharePointTopics()
        ' With no map open, the four map commands are disabled while Settings and User Guide stay
        ' enabled.
        Host.Documents.Clear()
        Load()
        For Each command As String In {"c_ConvertHyperlinks", "c_HighlightCheckedOutDocuments", "c_SortByPropertyValue", "c_FilterByPropertyValue"}
            Assert.False(Host.Commands(command).IsEnabled(), command)
        Next
        Assert.True(Host.Commands("c_Settings").IsEnabled())
        Assert.True(Host.Commands("c_UserGuide").IsEnabled())

        Host.Documents.Add(Map)
        ' An open map alone does not enable sorting; nothing is selected yet.
        Assert.False(Host.Commands("c_SortByPropertyValue").IsEnabled())
        Map.Selection.Add(Documents)
        ' A selected Documents topic whose only child lacks the SharePoint attribute keeps the
        ' three commands disabled; one synced item enables them.
        Documents.AddSubTopic("Not synced")
        Assert.False(Host.Commands("c_HighlightCheckedOutDocuments").IsEnabled())
        Assert.False(Host.Commands("c_FilterByPropertyValue").IsEnabled())
        Assert.False(Host.Commands("c_SortByPropertyValue").IsEnabled())
        AddItem("Synced", Nothing)
        Assert.True(Host.Commands("c_HighlightCheckedOutDocuments").IsEnabled())
        Assert.True(Host.Commands("c_FilterByPropertyValue").IsEnabled())
        Assert.True(Host.Commands("c_SortByPropertyValue").IsEnabled())
    End Sub

End Class
