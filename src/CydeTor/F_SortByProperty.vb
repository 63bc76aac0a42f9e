' Fills a combo box with the distinct custom property names found on the direct subtopics of the
' selected topic in the active MindManager document. The sort button is enabled only once a
' property name is chosen. The constructor builds the controls before loading the list, and a
' slide animator is attached to the form.
Imports Mindjet.MindManager.Interop
Imports System.Windows.Forms

Namespace CydeTor
Public Class F_SortByProperty

    Dim _myAnimator As New FormAnimator(Me, FormAnimator.AnimationMethod.Slide, FormAnimator.AnimationDirection.Down, FormAnimator.AnimationDirection.Up, 250)
    Sub New()
        InitializeComponent()
        ' This needs the combo box that InitializeComponent creates, so it must run after it.
        PopulateProperties()
    End Sub

    Private Sub PopulateProperties()
        cbxPropertyList.Items.Clear()
        Dim osaActiveDoc As Document = Connect.o_OsaMm.ActiveDocument
        Dim osaTopic As Topic = osaActiveDoc.Selection.PrimaryTopic
        For Each mySubTopic As Topic In osaTopic.SubTopics(False)
            ' Only subtopics that have the SharePoint attributes namespace and a custom-properties
            ' container add names.
            If (mySubTopic.HasAttributesNamespace(M_Variables.s_MindjetSharePointCustomAttributes) _
                       AndAlso mySubTopic.DataContainer.DataContainerType = MmDataContainerType.mmDataContainerTypeCustomProperties) Then
                For Each orderProperty As CustomProperty In mySubTopic.DataContainer.CustomProperties.CustomPropertyCollection
                    ' Each name is added once. For example, three subtopics that each have
                    ' "Priority" give a single entry.
                    If Not cbxPropertyList.Items.Contains(orderProperty.CustomPropertyName) Then
                        cbxPropertyList.Items.Add(orderProperty.CustomPropertyName)
                    End If
                Next
            End If
        Next
    End Sub

    Private Function GoodToGo() As Boolean

        If cbxPropertyList.Text.Length > 0 Then
            Return True
        End If
        Return False

    End Function

    Private Sub cbxPropertyList_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbxPropertyList.SelectedIndexChanged
        ' The button stays disabled while the combo text is empty.
        If GoodToGo() Then btnSort.Enabled = True Else btnSort.Enabled = False
    End Sub
End Class
End Namespace
