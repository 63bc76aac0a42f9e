Imports Mindjet.MindManager.Interop
Imports System.Runtime.InteropServices

Namespace CydeTor
Module M_RibbonMenu


    ' MenuBar capture object
    Private o_RibbonTab As RibbonTab = Nothing
    Private o_RibbonGroup As RibbonGroup = Nothing
    Private o_Control As Control = Nothing

    ' CommandBarButtons MenuItems
    Private WithEvents c_ConvertHyperlinks As Command = Nothing
    Private WithEvents c_HighlightCheckedOutDocuments As Command = Nothing
    Private WithEvents c_SortByPropertyValue As Command = Nothing
    Private WithEvents c_FilterByPropertyValue As Command = Nothing
    Private WithEvents c_Settings As Command = Nothing
    Private WithEvents c_UserGuide As Command = Nothing


    ''' <summary>
    ''' Overwritten by DoesMarkerGroupExist on every loop step, so after a call it holds the name of
    ''' the last group inspected, not necessarily a match.
    ''' </summary>
    Private MapMarkerGroupName As String
    Private MapMarkerName As String
    ''' <summary>
    ''' Set at the end of CreateRibbonMenuItems from the same icon file that the highlight command
    ''' attaches, so the checked-in cleanup can find and delete that icon by its signature.
    ''' </summary>
    Public str_CheckedOutDocumentIconSignature As String

    Public FormScreenPosition As Point

    ''' <summary>
    ''' Builds the menu in a fixed order: find the tab, then the group inside it, then the
    ''' SharePoint control inside that group. Each search uses the result of the one before, so all
    ''' three must exist. Every command is registered under "CydeTor.Connect" with its own name,
    ''' given an icon, a caption and undo support, and then added as a button to the SharePoint
    ''' control.
    ''' </summary>
    Public Sub CreateRibbonMenuItems()
        ' Find the Advanced tab
        For Each tab As RibbonTab In o_OsaMm.Ribbon.Tabs
            If tab.Uri = "http://www.mindjet.com/MindManager/Ribbon/2007/AdvancedTab" Then
                o_RibbonTab = tab
                Exit For
            End If
        Next

        ' Find the Queries Group
        For Each group As RibbonGroup In o_RibbonTab.Groups
            If group.Uri = "http://www.mindjet.com/MindManager/Ribbon/2007/QueriesGroup" Then
                o_RibbonGroup = group
                Exit For
            End If
        Next

        ' Find the SharePoint Menu in the Queries Group
        For Each ctl As Control In o_RibbonGroup.GroupControls
            ' There is no Exit For here, so if several controls have this caption, the last one
            ' wins.
            If ctl.Caption = "SharePoint" Then
                o_Control = ctl
            End If
        Next

        ' Add the Branding Label
        o_Control.Controls.AddLabel("SharePoint Accelerator", 0)

        'Add the Convert SharePoint Hyperlinks Menu Item
        c_ConvertHyperlinks = o_OsaMm.Commands.Add("CydeTor.Connect", "c_ConvertHyperlinks")
        c_ConvertHyperlinks.ImagePath = f_ImageDirectory() & "\Convert_To_Attachment.ico"
        c_ConvertHyperlinks.Caption = "Convert SharePoint Hyperlinks to Attachments"
        c_ConvertHyperlinks.IsUndoable = True
        o_Control.Controls.AddButton(c_ConvertHyperlinks, 0)


        c_HighlightCheckedOutDocuments = o_OsaMm.Commands.Add("CydeTor.Connect", "c_HighlightCheckedOutDocuments")
        c_HighlightCheckedOutDocuments.ImagePath = f_ImageDirectory() & "\Document_Checked_Out.ico"
        c_HighlightCheckedOutDocuments.Caption = "Highlight SharePoint Checked-Out Items"
        c_HighlightCheckedOutDocuments.IsUndoable = True
        o_Control.Controls.AddButton(c_HighlightCheckedOutDocuments, 0)

        c_SortByPropertyValue = o_OsaMm.Commands.Add("CydeTor.Connect", "c_SortByPropertyValue")
        c_SortByPropertyValue.ImagePath = f_ImageDirectory() & "\Sort_Property.ico"
        c_SortByPropertyValue.Caption = "Sort SharePoint Topics by Property Value"
        c_SortByPropertyValue.IsUndoable = True
        o_Control.Controls.AddButton(c_SortByPropertyValue, 0)

        c_FilterByPropertyValue = o_OsaMm.Commands.Add("CydeTor.Connect", "c_FilterByPropertyValue")
        c_FilterByPropertyValue.ImagePath = f_ImageDirectory() & "\Filter_Property.ico"
        c_FilterByPropertyValue.Caption = "Filter SharePoint Topics by Property Value"
        c_FilterByPropertyValue.IsUndoable = True
        o_Control.Controls.AddButton(c_FilterByPropertyValue, 0)

        o_Control.Controls.AddSeparator(0)

        c_Settings = o_OsaMm.Commands.Add("CydeTor.Connect", "c_Settings")
        c_Settings.ImagePath = f_ImageDirectory() & "\Settings.ico"
        c_Settings.Caption = "SharePoint Accelerator Settings"
        c_Settings.IsUndoable = True
        o_Control.Controls.AddButton(c_Settings, 0)

        o_Control.Controls.AddSeparator(0)

        c_UserGuide = o_OsaMm.Commands.Add("CydeTor.Connect", "c_UserGuide")
        c_UserGuide.ImagePath = f_ImageDirectory() & "\User_Guide_Map.ico"
        c_UserGuide.Caption = "User Guide"
        c_UserGuide.IsUndoable = True
        o_Control.Controls.AddButton(c_UserGuide, 0)

        'Get the Icon Signature and assign it to the variable


        str_CheckedOutDocumentIconSignature = o_OsaMm.Utilities.GetCustomIconSignature(f_ImageDirectory() & "\Document_Checked_Out.ico")

    End Sub

    ' Handle Command Updates
    Public Sub c_Settings_UpdateState(ByRef pEnabled As Boolean, ByRef pChecked As Boolean) Handles c_Settings.UpdateState
        ' Settings is always enabled. pChecked is never set by these handlers.
        pEnabled = True
    End Sub

    ''' <summary>
    ''' The dialog's check boxes are pre-filled from the stored flags. The flags are written back
    ''' only when the user clicks OK, and the form is disposed either way.
    ''' </summary>
    Public Sub c_Settings_Click() Handles c_Settings.Click
        Dim F_SpaSettings As New F_Settings
        F_SpaSettings.cbxCheckedOutMarker.Checked = GetCheckedOutMapMarker()
        F_SpaSettings.cbxCheckedOutBoundary.Checked = GetCheckedOutBoundary()

        If F_SpaSettings.ShowDialog() = Windows.Forms.DialogResult.OK Then
            SetUseCheckedOutMapMarker(F_SpaSettings.cbxCheckedOutMarker.Checked)
            SetUseCheckedOutBoundary(F_SpaSettings.cbxCheckedOutBoundary.Checked)
        End If
        F_SpaSettings.Dispose()
    End Sub

    Public Sub c_UserGuide_UpdateState(ByRef pEnabled As Boolean, ByRef pChecked As Boolean) Handles c_UserGuide.UpdateState
        pEnabled = True
    End Sub

    Public Sub c_UserGuide_Click() Handles c_UserGuide.Click
        Try
            ' Any failure to open the guide map, such as a missing file, is shown to the user
            ' instead of being passed up to the host.
            o_OsaMm.Documents(False).Open(f_ResourceDirectory() & "\SharePoint Accelerator User Guide.mmap", "", True)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Enabled if at least one selected topic carries the SharePoint attributes namespace and has a
    ''' hyperlink. Non-matching topics set False, and the first match sets True and stops the loop.
    ''' For example, a selection of [plain topic, SharePoint topic with a link] gives False, then
    ''' True. "And" evaluates both sides, so Hyperlinks is read even for topics without the
    ''' namespace.
    ''' </summary>
    Public Sub c_ConvertHyperlinks_UpdateState(ByRef pEnabled As Boolean, ByRef pChecked As Boolean) Handles c_ConvertHyperlinks.UpdateState
        If o_OsaMm.Documents(False).Count > 0 Then
            Dim doc As Document = o_OsaMm.ActiveDocument()
            Dim slct As Selection = doc.Selection
            If Not slct.IsEmpty Then
                For Each tpc As Topic In slct
                    If tpc.HasAttributesNamespace(s_MindjetSharePointCustomAttributes) And tpc.Hyperlinks.Count > 0 Then
                        pEnabled = True
                        Exit For
                    Else
                        pEnabled = False
                    End If
                Next
            Else
                pEnabled = False
            End If
        Else

            pEnabled = False
        End If

    End Sub

    ' Handle Click Events
    Public Sub c_ConvertHyperlinks_Click() Handles c_ConvertHyperlinks.Click
        ' The server-type dialog is shown first; cancelling it ends the command before the
        ' selection is examined. Both paths close and dispose the form.
        Dim F_Servers As New F_ServerType

        If F_Servers.ShowDialog() = Windows.Forms.DialogResult.OK Then
            F_Servers.Close()
            F_Servers.Dispose()
        Else
            F_Servers.Close()
            F_Servers.Dispose()
            Exit Sub
        End If

        Dim doc As Document = o_OsaMm.ActiveDocument()

        Dim slct As Selection = doc.Selection
        ' Clearing the list first means the count below reflects only what GetServerList adds for
        ' this selection.
        arr_ServerList.Clear()

        GetServerList(slct)

        ' Exactly one server is required. A count of zero also falls through to the "more than one
        ' site" message.
        If arr_ServerList.Count = 1 Then
            s_ServerURL = arr_ServerList(0).ToString

            ' When credentials are already stored for the server, they are reused without a
            ' prompt. Otherwise the user is asked to log in.
            If CheckServerEntryExists(s_ServerURL) Then
                Dim tmpPassword As String = GetServerPassword(s_ServerURL)


                ' This key must match the one used to encrypt the password in the login branch, or
                ' decryption raises CryptographicException.
                Dim crypto As New C_Simple3Des("ENCRYPTION_KEY_PLACEHOLDER")
                Dim sDecryptedPassword As String = String.Empty
                Try
                    ' If decryption fails, the message is shown, sDecryptedPassword keeps its
                    ' initial empty value, and the conversion still runs with it.
                    sDecryptedPassword = crypto.DecryptData(tmpPassword)
                Catch ex As System.Security.Cryptography.CryptographicException
                    MsgBox("The data could not be decrypted with the password.")
                End Try

                s_Username = GetServerUserName(s_ServerURL)
                s_Password = sDecryptedPassword

                Try
                    StartConversion()
                Catch ex As Exception
                    MsgBox(ex.Message)
                End Try
            Else
                ' Login path: the form shows the server URL, and the typed credentials become
                ' s_Username and s_Password for StartConversion.
                Dim F_ServerDetails As New F_ServerLogin
                F_ServerDetails.Text = "Login to SharePoint Server"
                F_ServerDetails.lblServerUrl.Text = s_ServerURL

                If F_ServerDetails.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    ' The outer check already returned False to reach this branch. The re-check
                    ' keeps CreateServerEntry from running twice for a URL.
                    If CheckServerEntryExists(s_ServerURL) = False Then
                        CreateServerEntry(s_ServerURL)
                    End If

                    s_Username = F_ServerDetails.txtUsername.Text
                    s_Password = F_ServerDetails.txtPassword.Text
                    SetServerURL(s_ServerURL)
                    SetServerUserName(s_ServerURL, s_Username)


                    Dim sEncryptedPassword As String
                    Dim crypto As New C_Simple3Des("ENCRYPTION_KEY_PLACEHOLDER")
                    ' The password is stored only in encrypted form, using the same key that the
                    ' stored-entry branch decrypts with.
                    sEncryptedPassword = crypto.EncryptData(s_Password)

                    SetServerPassword(s_ServerURL, sEncryptedPassword)

                    Try
                        StartConversion()
                    Catch ex As Exception
                        MsgBox(ex.Message)
                    End Try
                    ' The form is disposed only after StartConversion returns, whether or not the
                    ' conversion raised an error.
                    F_ServerDetails.Dispose()

                Else
                    F_ServerDetails.Dispose()
                End If
            End If
        Else
            MsgBox("The current selection contains Topics that belong to more than one SharePoint site." & vbCrLf & "Please make sure all selected Topics belong to the same SharePoint site", MsgBoxStyle.Information, "SharePoint Accelerator - Warning!")
        End If

    End Sub

    ''' <summary>
    ''' Enabled as soon as any topic in the whole document carries the SharePoint namespace. If the
    ''' range contains no topics, the loop body never runs and pEnabled keeps whatever value the
    ''' caller passed in.
    ''' </summary>
    Public Sub c_HighlightCheckedOutDocuments_UpdateState(ByRef pEnabled As Boolean, ByRef pChecked As Boolean) Handles c_HighlightCheckedOutDocuments.UpdateState
        If o_OsaMm.Documents(False).Count > 0 Then
            Dim doc As Document = o_OsaMm.ActiveDocument()
            For Each top As Topic In doc.Range(MmRange.mmRangeAllTopics)
                If top.HasAttributesNamespace(s_MindjetSharePointCustomAttributes) Then
                    pEnabled = True
                    Exit For
                Else
                    pEnabled = False
                End If
            Next
        Else
            pEnabled = False
        End If

    End Sub

    ''' <summary>
    ''' Makes sure the marker group exists, then walks every topic. For topics with custom
    ''' properties, it reads "Checked Out To". A non-empty value adds the icon and/or boundary,
    ''' depending on the stored settings. An empty value removes them. Topics without that property
    ''' are left untouched.
    ''' </summary>
    Public Sub c_HighlightCheckedOutDocuments_Click() Handles c_HighlightCheckedOutDocuments.Click
        Dim doc As Document = o_OsaMm.ActiveDocument()
        Dim markerGroupName As String = "SharePoint Accelerator"

        ' The name tested here must equal the group name used in CreateMarkerGroup. Otherwise a
        ' new group would be created on every click.
        If Not DoesMarkerGroupExist(markerGroupName, doc) Then
            Try
                CreateMarkerGroup(doc)
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        End If

        Dim t_HyperlinkTopic As Topic = Nothing
        For Each t_HyperlinkTopic In doc.Range(MmRange.mmRangeAllTopics)

            ' The Try sits inside the loop, so a failing topic shows its message and the scan
            ' continues with the next topic.
            Try
                If t_HyperlinkTopic.DataContainer.DataContainerType = MmDataContainerType.mmDataContainerTypeCustomProperties Then

                    Dim myCustomProperties As CustomPropertyCollection = t_HyperlinkTopic.DataContainer.CustomProperties.CustomPropertyCollection
                    Dim myCustomProperty As CustomProperty
                    For Each myCustomProperty In myCustomProperties
                        ' The icon and boundary are added on every click for each checked-out
                        ' topic. Nothing here checks whether they are already present.
                        If myCustomProperty.CustomPropertyName = "Checked Out To" And myCustomProperty.DisplayValue.Length > 0 Then ' Case with a Checked-Out document
                            ' Add the "CheckOut" custom icon to the topic
                            If GetCheckedOutMapMarker() Then
                                t_HyperlinkTopic.Icons.AddCustomIcon(f_ImageDirectory() & "\Document_Checked_Out.ico", True)
                            End If
                            ' Add boundary to the topic to identify it as a checked-out document
                            If GetCheckedOutBoundary() Then
                                Dim t_topic_boundary As Boundary = t_HyperlinkTopic.CreateBoundary
                                ' Alpha 125 of 255 makes the fill roughly half transparent, so the
                                ' topic text stays readable.
                                t_topic_boundary.FillColor.SetARGB(125, 255, 255, 150)
                                t_topic_boundary.LineDashStyle = MmLineDashStyle.mmLineDashStyleLongDash
                                t_topic_boundary.Shape = MmBoundaryShape.mmBoundaryShapeRectangle
                            End If

                        ElseIf myCustomProperty.CustomPropertyName = "Checked Out To" And myCustomProperty.DisplayValue.Length = 0 Then
                            ' Removes the Checked Out icon from topics which have been checked back in
                            If t_HyperlinkTopic.AllIcons.HasCustomIcon(str_CheckedOutDocumentIconSignature) Then
                                t_HyperlinkTopic.AllIcons(str_CheckedOutDocumentIconSignature).Delete()
                            End If
                            ' Removes the boundary from topics which have been checked back in
                            If t_HyperlinkTopic.Boundary IsNot Nothing Then
                                t_HyperlinkTopic.Boundary.Delete()
                            End If
                        End If
                    Next

                End If
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try

        Next
    End Sub

    ''' <summary>
    ''' MutuallyExclusive lets a topic hold only one marker from this group at a time.
    ''' </summary>
    Private Sub CreateMarkerGroup(ByRef mDocument As Document)
        Dim mmg As MapMarkerGroup = mDocument.MapMarkerGroups.AddIconMarkerGroup("SharePoint Accelerator")
        mmg.MutuallyExclusive = True

        mmg.AddCustomIconMarker("Checked Out Item", f_ImageDirectory() & "\Document_Checked_Out.ico")
    End Sub


    ''' <summary>
    ''' Returns True at the first group whose name matches, and False when the document is Nothing
    ''' or no name matches. The ByRef parameters are only read.
    ''' </summary>
    Private Function DoesMarkerGroupExist(ByRef markerGroupName As String, ByRef mDocument As Document) As Boolean
        Dim blnMarkerGroupExists As Boolean = False

        If Not mDocument Is Nothing Then
            Dim t_MarkerGroup As MapMarkerGroup = Nothing
            For Each t_MarkerGroup In mDocument.MapMarkerGroups
                MapMarkerGroupName = t_MarkerGroup.Name

                If MapMarkerGroupName = markerGroupName Then
                    blnMarkerGroupExists = True
                    Return blnMarkerGroupExists
                End If
            Next
            Return blnMarkerGroupExists
        Else
            Return blnMarkerGroupExists
        End If
    End Function

    ''' <summary>
    ''' Enabled only when the primary selection is a topic and at least one of its direct subtopics
    ''' carries the namespace. Deeper descendants are not checked. A topic with no subtopics leaves
    ''' pEnabled as the caller passed it.
    ''' </summary>
    Public Sub c_SortByPropertyValue_UpdateState(ByRef pEnabled As Boolean, ByRef pChecked As Boolean) Handles c_SortByPropertyValue.UpdateState
        If o_OsaMm.Documents(False).Count > 0 Then
            Dim doc As Document = o_OsaMm.ActiveDocument()
            Dim slct As Selection = doc.Selection

            If slct.PrimaryObject IsNot Nothing AndAlso slct.PrimaryObject.Type = MmDocumentObjectType.mmDocumentObjectTypeTopic Then
                Dim primaryTopic As Topic = slct.PrimaryTopic
                For Each tpc As Topic In primaryTopic.SubTopics
                    If tpc.HasAttributesNamespace(s_MindjetSharePointCustomAttributes) Then
                        pEnabled = True
                        Exit For
                    Else
                        pEnabled = False
                    End If
                Next
            Else
                pEnabled = False
            End If
        Else
            pEnabled = False
        End If
    End Sub

    ''' <summary>
    ''' Both radio buttons are set from the stored direction. On OK, the new direction is saved
    ''' before SortByPropertyMain runs, which receives the chosen property name as text.
    ''' </summary>
    Public Sub c_SortByPropertyValue_Click() Handles c_SortByPropertyValue.Click
        Dim F_Sort As New F_SortByProperty
        F_Sort.rbSortAsc.Checked = GetSortAtoZ()
        F_Sort.rbSortDesc.Checked = Not GetSortAtoZ()

        If F_Sort.ShowDialog() = Windows.Forms.DialogResult.OK Then
            SetSortAtoZ(F_Sort.rbSortAsc.Checked)
            SortByPropertyMain(F_Sort.cbxPropertyList.Text)
        End If
        F_Sort.Dispose()
    End Sub

    ''' <summary>
    ''' Uses the same whole-document scan as the highlight command, with the same behaviour when
    ''' there are no topics.
    ''' </summary>
    Public Sub c_FilterByPropertyValue_UpdateState(ByRef pEnabled As Boolean, ByRef pChecked As Boolean) Handles c_FilterByPropertyValue.UpdateState
        If o_OsaMm.Documents(False).Count > 0 Then
            Dim doc As Document = o_OsaMm.ActiveDocument()
            For Each top As Topic In doc.Range(MmRange.mmRangeAllTopics)
                If top.HasAttributesNamespace(s_MindjetSharePointCustomAttributes) Then
                    pEnabled = True
                    Exit For
                Else
                    pEnabled = False
                End If
            Next
        Else
            pEnabled = False
        End If
    End Sub

    Public Sub c_FilterByPropertyValue_Click() Handles c_FilterByPropertyValue.Click
        Dim F_Filter As New F_FilterByProperty

        If F_Filter.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' FilterByProperty takes no arguments, so the module-level property name and value
            ' must be assigned before it is called.
            s_PropertyToFilter = F_Filter.cbxPropertyList.Text
            s_PropertyToFilterValue = F_Filter.cbxValues.Text
            FilterByProperty()
        End If
        F_Filter.Dispose()
    End Sub

    ''' <summary>
    ''' Releases the commands first, then the control, group and tab, which is the reverse of the
    ''' order they were found in. Every field must have been set by CreateRibbonMenuItems:
    ''' ReleaseComObject throws ArgumentNullException on Nothing.
    ''' </summary>
    Public Sub DestroyRibbonMenuItems()
        'Release references to stored objects
        Marshal.ReleaseComObject(c_ConvertHyperlinks)
        c_ConvertHyperlinks = Nothing
        Marshal.ReleaseComObject(c_HighlightCheckedOutDocuments)
        c_HighlightCheckedOutDocuments = Nothing
        Marshal.ReleaseComObject(c_SortByPropertyValue)
        c_SortByPropertyValue = Nothing
        Marshal.ReleaseComObject(c_FilterByPropertyValue)
        c_FilterByPropertyValue = Nothing
        Marshal.ReleaseComObject(c_Settings)
        c_Settings = Nothing
        Marshal.ReleaseComObject(c_UserGuide)
        c_UserGuide = Nothing

        Marshal.ReleaseComObject(o_Control)
        o_Control = Nothing
        Marshal.ReleaseComObject(o_RibbonGroup)
        o_RibbonGroup = Nothing
        Marshal.ReleaseComObject(o_RibbonTab)
        o_RibbonTab = Nothing

        ' Runs a collection once all the references have been set to Nothing, so the released
        ' wrappers can be reclaimed right away.
        GC.Collect()

    End Sub

End Module
End Namespace
