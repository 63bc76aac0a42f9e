' Reorders the subtopics of the selected topic by the value of a named custom property.
' SortByPropertyMain stores the property name in s_Property and passes the primary selected topic
' to SortSubTopicsByProperty. That method copies the subtopics into an ArrayList and picks a
' comparer kind from the property's format type. It sorts the list, optionally reverses it, then
' reinserts every topic at position 0 of the parent. Topics carrying the SharePoint attribute
' namespace are reinserted first, so they end up below the others.
Option Strict On
Option Explicit On

Imports Mindjet.MindManager.Interop

Namespace CydeTor
Module M_SortByProperty

    ''' <summary>
    ''' Shared by both methods: SortSubTopicsByProperty matches property names against it, so it
    ''' must be set before that method is called directly.
    ''' </summary>
    Public s_Property As String = String.Empty

    Public Sub SortByPropertyMain(ByVal propertyName As String)

        s_Property = propertyName

        ' Works on the active document's primary selected topic; with nothing selected the sort is
        ' skipped.
        Dim oDocument As Document = Connect.o_OsaMm.ActiveDocument
        Dim oTopic As Topic = oDocument.Selection.PrimaryTopic

        If oTopic IsNot Nothing Then
            SortSubTopicsByProperty(oTopic)
        End If

    End Sub

    Public Sub SortSubTopicsByProperty(ByVal sortTopic As Mindjet.MindManager.Interop.Topic)

        Dim t As Topic
        ' The subtopics are copied into an ArrayList so they can be sorted with a comparer and
        ' reinserted from a fixed list.
        Dim arr_Topics As New ArrayList
        Dim oPropertyType As MmCustomPropertyFormatType

        For Each t In sortTopic.SubTopics(False)
            arr_Topics.Add(t)
        Next

        ' The outer loop keeps going after a match, so the format type of the last topic carrying
        ' the property decides the comparer.
        For Each t In arr_Topics
            ' Only topics whose data container holds custom properties are inspected; the rest are
            ' still sorted and reinserted.
            If t.DataContainer.DataContainerType = MmDataContainerType.mmDataContainerTypeCustomProperties Then
                For Each cp As CustomProperty In t.DataContainer.CustomProperties.CustomPropertyCollection
                    If cp.CustomPropertyName = s_Property Then
                        oPropertyType = cp.CustomPropertyFormat.FormatType
                        Exit For
                    End If
                Next
            End If
        Next

        Select Case oPropertyType
            Case MmCustomPropertyFormatType.mmCustomPropertyFormatTypeText
                ' If the comparer throws, the message box shows the error and the reinsertion
                ' below still runs on the list as it stands.
                Try
                    arr_Topics.Sort(New TopicPropertyComparer(TopicPropertyCompareType.TextType))
                Catch ex As Exception
                    MsgBox(ex.ToString)
                End Try
            Case MmCustomPropertyFormatType.mmCustomPropertyFormatTypeInteger
                Try
                    arr_Topics.Sort(New TopicPropertyComparer(TopicPropertyCompareType.IntegerType))
                Catch ex As Exception
                    MsgBox(ex.ToString)
                End Try
            Case MmCustomPropertyFormatType.mmCustomPropertyFormatTypeReal
                Try
                    arr_Topics.Sort(New TopicPropertyComparer(TopicPropertyCompareType.RealType))
                Catch ex As Exception
                    MsgBox(ex.ToString)
                End Try
            Case MmCustomPropertyFormatType.mmCustomPropertyFormatTypeDate
                Try
                    arr_Topics.Sort(New TopicPropertyComparer(TopicPropertyCompareType.DateType))
                Catch ex As Exception
                    MsgBox(ex.ToString)
                End Try
            Case MmCustomPropertyFormatType.mmCustomPropertyFormatTypeDateAndTime
                Try
                    arr_Topics.Sort(New TopicPropertyComparer(TopicPropertyCompareType.DateTimeType))
                Catch ex As Exception
                    MsgBox(ex.ToString)
                End Try
            Case MmCustomPropertyFormatType.mmCustomPropertyFormatTypeTime
                Try
                    arr_Topics.Sort(New TopicPropertyComparer(TopicPropertyCompareType.TimeType))
                Catch ex As Exception
                    MsgBox(ex.ToString)
                End Try
            Case MmCustomPropertyFormatType.mmCustomPropertyFormatTypeBoolean
                Try
                    arr_Topics.Sort(New TopicPropertyComparer(TopicPropertyCompareType.BooleanType))
                Catch ex As Exception
                    MsgBox(ex.ToString)
                End Try
            Case MmCustomPropertyFormatType.mmCustomPropertyFormatTypeCurrency
                Try
                    arr_Topics.Sort(New TopicPropertyComparer(TopicPropertyCompareType.CurrencyType))
                Catch ex As Exception
                    MsgBox(ex.ToString)
                End Try
            Case MmCustomPropertyFormatType.mmCustomPropertyFormatTypePercentage
                Try
                    arr_Topics.Sort(New TopicPropertyComparer(TopicPropertyCompareType.PercentageType))
                Catch ex As Exception
                    MsgBox(ex.ToString)
                End Try
        End Select

        ' The sort is always ascending, and the inserts below reverse the list, so it is reversed
        ' here for A to Z.
        If M_RegistrySettings.GetSortAtoZ() = True Then
            arr_Topics.Reverse()
        End If

        Dim currentChildOrderTopic As Topic

        Dim arr_Topics_withoutProperty As New ArrayList

        ' Inserting at 0 puts each topic above the previous one. For example, with [A(attr), B,
        ' C(attr)], this loop yields C, A. The loop below then puts B on top, giving B, C, A.
        For Each currentChildOrderTopic In arr_Topics
            If (currentChildOrderTopic.HasAttributesNamespace(s_MindjetSharePointCustomAttributes)) Then
                sortTopic.AllSubTopics.Insert(currentChildOrderTopic, 0)
            Else
                arr_Topics_withoutProperty.Add(currentChildOrderTopic)
            End If
        Next

        ' Topics without the attribute namespace go in last, so they sit above the attributed ones
        ' in reverse list order.
        If arr_Topics_withoutProperty.Count > 0 Then
            For Each currentChildOrderTopic In arr_Topics_withoutProperty
                sortTopic.AllSubTopics.Insert(currentChildOrderTopic, 0)
            Next
        End If
    End Sub

End Module
End Namespace
