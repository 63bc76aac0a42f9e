' A form for filtering the active MindManager document by a custom property and one of its values.
' Opening the property drop-down scans every topic, caches those carrying the attribute namespace
' from M_Variables with a custom-property data container, and lists their distinct property names.
' Choosing a name fills the value list from that cache, and choosing a non-empty value enables the
' filter button. The radio buttons and the ignore-case box write their state straight to the
' registry settings and to a shared flag in M_FilterByProperty.
Namespace CydeTor
Public Class F_FilterByProperty

    ''' <summary>
    ''' Assigned only in PopulateProperties, so PopulateValues depends on the property drop-down
    ''' having been opened first.
    ''' </summary>
    Private ary_MatchedTopics As ArrayList

    ' Slide in and out
    Private _myAnimator As New FormAnimator(Me, FormAnimator.AnimationMethod.Slide, FormAnimator.AnimationDirection.Down, FormAnimator.AnimationDirection.Up, 250)

    Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        If M_RegistrySettings.GetShowFiltered = True Then
            rbShowFiltered.Checked = True
            rbHideFiltered.Checked = False
        Else
            rbShowFiltered.Checked = False
            rbHideFiltered.Checked = True
        End If

    End Sub

    Private Sub PopulateProperties()

        ary_MatchedTopics = New ArrayList

        cbxPropertyList.Items.Clear()
        ary_MatchedTopics.Clear()

        With Connect.o_OsaMm.ActiveDocument

            Dim o_CurrTopicCustomProperty As Mindjet.MindManager.Interop.CustomProperty


            For Each o_Topic As Mindjet.MindManager.Interop.Topic In .Range(Mindjet.MindManager.Interop.MmRange.mmRangeAllTopics, False)
                ' A topic must pass both tests to be cached. Names are deduplicated, so if two
                ' topics both have a "Status" property, it is listed once.
                If o_Topic.HasAttributesNamespace(M_Variables.s_MindjetSharePointCustomAttributes) AndAlso o_Topic.DataContainer.DataContainerType = Mindjet.MindManager.Interop.MmDataContainerType.mmDataContainerTypeCustomProperties Then
                    ary_MatchedTopics.Add(o_Topic)
                    For Each o_CurrTopicCustomProperty In o_Topic.DataContainer.CustomProperties.CustomPropertyCollection
                        If cbxPropertyList.Items.Contains(o_CurrTopicCustomProperty.CustomPropertyName) = False Then
                            cbxPropertyList.Items.Add(o_CurrTopicCustomProperty.CustomPropertyName)
                        End If
                    Next
                End If
            Next
        End With

        ' Setting Sorted after filling sorts the items already added.
        cbxPropertyList.Sorted = True

    End Sub

    ''' <summary>
    ''' Reads only the cached topics, not the live document. Values are taken from properties whose
    ''' name equals the property box text, and empty or repeated display values are skipped.
    ''' </summary>
    Private Sub PopulateValues()

        'Clear out the ComboBox
        cbxValues.Items.Clear()

        With Connect.o_OsaMm.ActiveDocument

            Dim o_CurrTopic As Mindjet.MindManager.Interop.Topic
            Dim o_CurrTopicCustomProperty As Mindjet.MindManager.Interop.CustomProperty

            For Each o_CurrTopic In ary_MatchedTopics
                For Each o_CurrTopicCustomProperty In o_CurrTopic.DataContainer.CustomProperties.CustomPropertyCollection
                    If o_CurrTopicCustomProperty.CustomPropertyName = cbxPropertyList.Text Then
                        If cbxValues.Items.Contains(o_CurrTopicCustomProperty.DisplayValue) = False Then
                            If o_CurrTopicCustomProperty.DisplayValue.Length > 0 Then
                                cbxValues.Items.Add(o_CurrTopicCustomProperty.DisplayValue.ToString)
                            End If
                        End If
                    End If
                Next
            Next

        End With
        cbxValues.Sorted = True

    End Sub

    ''' <summary>
    ''' True only when some value text is present.
    ''' </summary>
    Private Function GoodToGo() As Boolean

        Dim B_ReturnValue As Boolean = False

        If cbxValues.Text.Length > 0 Then
            B_ReturnValue = True
        End If

        Return B_ReturnValue

    End Function

    Private Sub cbxPropertyList_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxPropertyList.SelectedIndexChanged

        ' The button stays off until a value is picked again, so an old value is never used with a
        ' newly chosen property.
        btnFilter.Enabled = False

        'Clear out the ComboBox
        cbxValues.Items.Clear()
        cbxValues.Text = String.Empty

        PopulateValues()

    End Sub

    Private Sub cbxIgnoreCase_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxIgnoreCase.CheckedChanged

        ' An indeterminate state leaves the shared flag unchanged.
        If cbxIgnoreCase.CheckState = CheckState.Checked Then
            M_FilterByProperty.bool_FilterByPropertyIgnoreCase = True
        ElseIf cbxIgnoreCase.CheckState = CheckState.Unchecked Then
            M_FilterByProperty.bool_FilterByPropertyIgnoreCase = False
        End If

    End Sub
    Private Sub cbxValues_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxValues.SelectedIndexChanged

        If GoodToGo() = True Then
            btnFilter.Enabled = True
        Else
            btnFilter.Enabled = False
        End If

    End Sub
    Private Sub rbShowFiltered_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbShowFiltered.CheckedChanged

        ' Switching buttons fires both handlers, and each writes the same value, so the stored
        ' setting always matches the checked button.
        If rbShowFiltered.Checked = True Then
            M_RegistrySettings.SetShowFiltered(True)
        Else
            M_RegistrySettings.SetShowFiltered(False)
        End If

    End Sub

    Private Sub rbHideFiltered_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbHideFiltered.CheckedChanged

        If rbHideFiltered.Checked = True Then
            M_RegistrySettings.SetShowFiltered(False)
        Else
            M_RegistrySettings.SetShowFiltered(True)
        End If

    End Sub

    Private Sub cbxPropertyList_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxPropertyList.DropDown

        ' The scan reruns each time the list opens, so names reflect the document's current
        ' topics.
        PopulateProperties()

    End Sub

End Class
End Namespace
