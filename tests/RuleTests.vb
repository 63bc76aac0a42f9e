Imports Mindjet.MindManager.Interop
Imports Xunit

Public Class RuleTests
    Inherits AddInTest

    ''' <summary>
    ''' Each row gives a format type, the values of three topics, and the topic order expected after
    ''' sorting. For example, the Real row makes topics 1, 2 and 3 with 2.5, 10.25 and -1, and
    ''' sorting by number gives -1, 2.5, 10.25, which is "3, 1, 2". The Time row shows why the
    ''' comparison must use values: 9:30, 10:15, 18:00 gives "2, 3, 1", while a text sort would give
    ''' "3, 1, 2".
    ''' </summary>
    <Theory>
    <InlineData(MmCustomPropertyFormatType.mmCustomPropertyFormatTypeReal, "2.5|10.25|-1", "3, 1, 2")>
    <InlineData(MmCustomPropertyFormatType.mmCustomPropertyFormatTypeDateAndTime, "2026-01-01 18:00|2026-01-01 09:30|2025-12-31 23:59", "3, 2, 1")>
    <InlineData(MmCustomPropertyFormatType.mmCustomPropertyFormatTypeTime, "18:00|9:30|10:15", "2, 3, 1")>
    Public Sub Sort_ComparesEachFormatTypeByItsValue(ByVal type As MmCustomPropertyFormatType, ByVal values As String, ByVal expected As String)
        ' Topics are named 1, 2, 3 in input order, so the expected string records where each input
        ' value ends up.
        Dim number As Integer = 0
        For Each value As String In values.Split("|"c)
            number += 1
            AddItem(number.ToString(), Nothing, Prop("Value", value, type))
        Next
        ' The sort runs with the Documents topic selected, and the assertion reads that topic's
        ' subtopics.
        Map.Selection.Add(Documents)
        Load()

        CydeTor.SortByPropertyMain("Value")
        Assert.Equal(expected, Texts(Documents.SubTopics))
    End Sub

    <Fact>
    Public Sub ServerPassword_IsProtectedInTheRegistry_AndAPlainOneReadsAsItself()
        CydeTor.CreateServerEntry(Site.Url)
        CydeTor.SetServerPassword(Site.Url, "s3cret")
        Dim entry As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(CydeTor.SpaRegistryServerListKey & "\" & Site.Url, True)
        ' The raw registry value must differ from the plain password, but the getter must still
        ' return the plain one.
        Assert.NotEqual("s3cret", entry.GetValue("Password"))
        Assert.Equal("s3cret", CydeTor.GetServerPassword(Site.Url))

        ' Overwriting the stored value with an unprotected string must not break reading: the
        ' getter returns it unchanged.
        entry.SetValue("Password", "plain")
        Assert.Equal("plain", CydeTor.GetServerPassword(Site.Url))
    End Sub

    <Fact>
    Public Sub Convert_AStoredPasswordThatCannotBeDecrypted_IsReportedAndTheConversionGoesOn()
        Dim plan As Topic = AddItem("Plan", "Plan.txt")
        Map.Selection.Add(plan)
        Load()
        CydeTor.CreateServerEntry(Site.Url)
        CydeTor.SetServerUserName(Site.Url, "alice")
        ' The password is encrypted under a different key, so the add-in cannot decrypt it.
        CydeTor.SetServerPassword(Site.Url, New CydeTor.C_Simple3Des("another key").EncryptData("s3cret"))
        ' The handler is registered before the click that shows the server-type dialog, and it
        ' answers on-premise.
        WhenShown(Of CydeTor.F_ServerType)(Sub(dialog) dialog.btnOnPremise.PerformClick())
        Assert.True(Click("c_ConvertHyperlinks"))

        ' There is exactly one reported message, and the attachment still exists, so the
        ' conversion continued past the bad password.
        Assert.Equal(1, Messages.Count)
        Assert.Equal("Plan.txt", plan.Attachments(1).FileName)
    End Sub

    <Fact>
    Public Sub ServerList_HoldsEachSiteOnce_FromSharePointTopicsOnly()
        Dim selection As New Selection From {AddItem("A", Nothing), AddItem("B", Nothing), AddItem("Short", Nothing), Documents}
        ' Only this topic gets an ItemURL attribute. The expected list still holds just Site.Url
        ' once, so this topic adds no entry.
        selection(2)(CydeTor.s_MindjetSharePointCustomAttributes).SetAttributeValue("ItemURL", "x")
        ' The server list is shared state, so it is cleared first; otherwise entries left by other
        ' tests would stay in it.
        CydeTor.arr_ServerList.Clear()
        CydeTor.GetServerList(selection)
        Assert.Equal({Site.Url}, CydeTor.arr_ServerList.Cast(Of String)())
    End Sub

End Class
