Namespace CydeTor
Module M_GetServerList

    ''' <summary>
    ''' Appends to the shared M_Variables.arr_ServerList and never clears it, so repeated calls
    ''' accumulate entries.
    ''' </summary>
    Public Sub GetServerList(ByRef oSelection As Mindjet.MindManager.Interop.Selection)

        ' The purpose of this procedure is to read the ItemURL's 
        ' from 'Mindjet SharePoint Custom Attributes' and then 
        ' verify if they are already in the array. If not they 
        ' are placed in the array.  Each unique ItemURL indicates 
        ' a SharePoint Server we must be connected to.

        Dim topic As Mindjet.MindManager.Interop.Topic
        Dim s_ItemUrl As String

        For Each topic In oSelection

            If topic.HasAttributesNamespace(M_Variables.s_MindjetSharePointCustomAttributes) Then

                s_ItemUrl = topic(M_Variables.s_MindjetSharePointCustomAttributes). _
                    GetAttributeValue("ItemURL")

                If Not M_Variables.arr_ServerList.Contains(s_ItemUrl) Then

                    ' Values shorter than two characters are never added.
                    If s_ItemUrl.Length > 1 Then

                        M_Variables.arr_ServerList.Add(s_ItemUrl)

                    End If

                End If

            End If

        Next

    End Sub

End Module
End Namespace
