' Hides or shows each non-central topic of the active map by whether it holds a custom property
' matching the name and display value in the public fields below. A first pass records a flag per
' topic in a parallel array, a second applies the flags, and a third unhides and expands each
' visible topic's ancestors while selecting the topic.
Namespace CydeTor
Module M_FilterByProperty

    ''' <summary>
    ''' Callers set these fields before FilterByProperty runs; the property name is always compared
    ''' case-sensitively, and the ignore-case flag affects only the value comparison.
    ''' </summary>
    Public s_PropertyToFilter As String
    Public s_PropertyToFilterValue As String
    Public bool_FilterByPropertyIgnoreCase As Boolean = False

    Sub FilterByProperty()

        Dim arr_Topics() As Mindjet.MindManager.Interop.Topic
        Dim arr_boolFiltered() As Boolean
        Dim i_ArrayCounter As Integer
        Dim i_Counter As Integer
        Dim topic As Mindjet.MindManager.Interop.Topic
        Dim bool_IsPropertyInDataContainer As Boolean
        Dim prop As Mindjet.MindManager.Interop.CustomProperty

        ' Populate an array with all the topics in the document.
        For Each topic In Connect.o_OsaMm.ActiveDocument.Range(Mindjet.MindManager.Interop.MmRange.mmRangeAllTopics, True)
            If Not (topic.IsCentralTopic) Then
                ' The counter grows before ReDim, so both arrays are 1-based with slot 0 unused:
                ' after three non-central topics they hold indexes 1 to 3 and the counter is 3.
                i_ArrayCounter = i_ArrayCounter + 1
                ReDim Preserve arr_Topics(i_ArrayCounter)
                arr_Topics(i_ArrayCounter) = topic
                ' Create an array to track the filter status of the topic.
                ReDim Preserve arr_boolFiltered(i_ArrayCounter)
                If topic.DataContainer.DataContainerType = Mindjet.MindManager.Interop.MmDataContainerType.mmDataContainerTypeCustomProperties Then
                    bool_IsPropertyInDataContainer = False
                    For Each prop In topic.DataContainer.CustomProperties.CustomPropertyCollection
                        If prop.CustomPropertyName = s_PropertyToFilter Then
                            If bool_FilterByPropertyIgnoreCase = False Then
                                If prop.DisplayValue = s_PropertyToFilterValue Then
                                    bool_IsPropertyInDataContainer = True
                                    Exit For
                                End If
                            ElseIf bool_FilterByPropertyIgnoreCase = True Then
                                ' The filter value is lowered as well, so it must not be Nothing
                                ' when ignoring case.
                                If prop.DisplayValue.ToLower = s_PropertyToFilterValue.ToLower Then
                                    bool_IsPropertyInDataContainer = True
                                    Exit For
                                End If
                            End If
                        End If
                    Next
                    ' With ShowFiltered True a matching topic gets Filtered False and a
                    ' non-matching one True; with it False both are inverted. Topics without a
                    ' custom-property container take the non-matching result.
                    If bool_IsPropertyInDataContainer = True Then
                        If M_RegistrySettings.GetShowFiltered = True Then
                            arr_boolFiltered(i_ArrayCounter) = False
                        Else
                            arr_boolFiltered(i_ArrayCounter) = True
                        End If
                    Else
                        If M_RegistrySettings.GetShowFiltered = True Then
                            arr_boolFiltered(i_ArrayCounter) = True
                        Else
                            arr_boolFiltered(i_ArrayCounter) = False
                        End If
                    End If
                Else
                    If M_RegistrySettings.GetShowFiltered = True Then
                        arr_boolFiltered(i_ArrayCounter) = True
                    Else
                        arr_boolFiltered(i_ArrayCounter) = False
                    End If
                End If
            End If
        Next

        ' Set topic filter
        For i_Counter = 1 To i_ArrayCounter
            arr_Topics(i_Counter).Filtered = arr_boolFiltered(i_Counter)
        Next i_Counter

        Connect.o_OsaMm.ActiveDocument.Selection.RemoveAll()

        ' Ensure that any topic not set to filter is in viewing mode.
        For i_Counter = 1 To i_ArrayCounter
            ' Running only after every flag is applied lets ancestors unhidden here stay visible
            ' even if the first pass hid them as non-matching.
            If arr_boolFiltered(i_Counter) = False Then
                topic = arr_Topics(i_Counter)
                ' The walk steps to the parent before expanding it, so the main or floating
                ' ancestor that ends the walk is also expanded and unhidden, while a topic that is
                ' itself main or floating never enters the loop.
                Do While topic.IsCentralTopic = False And topic.IsMainTopic = False And topic.IsFloatingTopic = False
                    topic = topic.ParentTopic
                    topic.SetLevelOfDetail(-1)
                    '###### This does not work when an ancestor topic is filtered.
                    topic.Filtered = False
                Loop
                ' The selection, cleared above, ends up holding each topic whose own flag was
                ' False.
                Connect.o_OsaMm.ActiveDocument.Selection.Add(arr_Topics(i_Counter))
            End If
        Next

    End Sub

End Module
End Namespace
