Imports System.IO
Imports Microsoft.Win32
Imports Mindjet.MindManager.Interop
Imports Xunit

Public Class ConversionTests
    Inherits AddInTest

    Private ReadOnly Plan As Topic
    Private ReadOnly Budget As Topic
    Private ReadOnly Home As Topic

    ''' <summary>
    ''' Plan starts with a Budget.csv attachment, so the checks can tell whether converting replaces
    ''' a topic's attachments.
    ''' </summary>
    Public Sub New()
        Plan = AddItem("Plan", "Plan.txt")
        Plan.Attachments.Add(Path.Combine(SiteFolder, "Budget.csv"))
        Budget = AddItem("Budget", "Budget.csv")
        Home = AddItem("Home", "Home.htm")
        Map.Selection.AddRange({Plan, Budget, Home})
        Load()
    End Sub

    Private Sub AnswerServerType(ByVal online As Boolean)
        ' If the dialog never shows, the watch is disposed when the test ends, so an unneeded
        ' answer fails nothing unless the test runs over 30 seconds.
        WhenShown(Of CydeTor.F_ServerType)(Sub(dialog) Call If(online, dialog.btn365, dialog.btnOnPremise).PerformClick())
    End Sub

    Private Sub AnswerLogin(ByVal seenUrls As List(Of String), Optional ByVal ok As Boolean = True)
        WhenShown(Of CydeTor.F_ServerLogin)(
            Sub(login)
                seenUrls.Add(login.lblServerUrl.Text)
                login.txtUsername.Text = "alice"
                login.txtPassword.Text = "s3cret"
                Call If(ok, login.btnOK, login.btnCancel).PerformClick()
            End Sub)
    End Sub

    Private Function AttachmentsOf(ByVal topic As Topic) As String
        ' Gives each attachment as name=content, with the bytes read as UTF-8, e.g. 'Plan.txt=the
        ' plan'.
        Return String.Join(", ", topic.Attachments.Cast(Of Attachment)().Select(Function(a) a.FileName & "=" & Text.Encoding.UTF8.GetString(a.Data)))
    End Function

    Private Sub AssertConverted()
        ' Joined with | so a failure shows every caption; Home's link must give no attachment, and
        ' Plan's earlier Budget.csv attachment must be gone.
        Assert.Equal("", String.Join("|", Messages))
        Assert.Equal("Plan.txt=the plan", AttachmentsOf(Plan))
        Assert.Equal("Budget.csv=item,amount", AttachmentsOf(Budget))
        Assert.Equal("", AttachmentsOf(Home))
    End Sub

    <Theory>
    <InlineData(True)>
    <InlineData(False)>
    Public Sub Convert_DownloadsEachLinkedFileAsTheOnlyAttachment_AndReusesTheStoredLogin(ByVal online As Boolean)
        Dim asked As New List(Of String)
        AnswerServerType(online)
        AnswerLogin(asked)
        ' True only means the command was enabled; whether the conversion worked is checked below.
        Assert.True(Click("c_ConvertHyperlinks"))

        AssertConverted()
        Assert.Equal({Site.Url}, asked)
        Dim entry As RegistryKey = Registry.CurrentUser.OpenSubKey(CydeTor.SpaRegistryServerListKey & "\" & Site.Url)
        Assert.Equal("alice", entry.GetValue("Username"))
        ' The stored password must not hold the plain text, yet decrypting it with C_Simple3Des
        ' and this key must give it back.
        Assert.DoesNotContain("s3cret", CStr(entry.GetValue("Password")))
        Assert.Equal("s3cret", New CydeTor.C_Simple3Des("ENCRYPTION_KEY_PLACEHOLDER").DecryptData(CydeTor.GetServerPassword(Site.Url)))

        ' Second run: Plan must again hold only Plan.txt, and asked keeping one entry shows the
        ' stored login was reused.
        Plan.Attachments.Add(Path.Combine(SiteFolder, "Home.htm"))
        AnswerServerType(online)
        AnswerLogin(asked)
        Assert.True(Click("c_ConvertHyperlinks"))
        AssertConverted()
        Assert.Single(asked)
    End Sub

    <Fact>
    Public Sub Convert_RefusesASelectionFromTwoSites()
        ' Budget now names another site path, so the selection spans two sites: a warning is
        ' expected, no login, and Plan's attachment untouched.
        Budget(CydeTor.s_MindjetSharePointCustomAttributes).SetAttributeValue("ItemURL", Site.Url & "/sites/other")
        Dim asked As New List(Of String)
        AnswerServerType(True)
        AnswerLogin(asked)
        Assert.True(Click("c_ConvertHyperlinks"))

        Assert.Equal({"SharePoint Accelerator - Warning!"}, Messages)
        Assert.Empty(asked)
        Assert.Equal("Budget.csv=item,amount", AttachmentsOf(Plan))
    End Sub

    <Fact>
    Public Sub Convert_CancelledLogin_ChangesNothing()
        AnswerServerType(True)
        AnswerLogin(New List(Of String), ok:=False)
        Assert.True(Click("c_ConvertHyperlinks"))

        Assert.Equal("Budget.csv=item,amount", AttachmentsOf(Plan))
        Assert.Equal("", AttachmentsOf(Budget))
        Assert.False(CydeTor.CheckServerEntryExists(Site.Url))
    End Sub

    <Fact>
    Public Sub Convert_IsEnabledOnlyForSelectedSharePointTopicsWithAHyperlink()
        Assert.True(Host.Commands("c_ConvertHyperlinks").IsEnabled())
        Map.Selection.RemoveAll()
        Assert.False(Host.Commands("c_ConvertHyperlinks").IsEnabled())
        ' 'No link' has the SharePoint attribute without a hyperlink, and 'Not synced' has no
        ' attribute; with a link added to one of them, the command must stay disabled.
        Map.Selection.Add(AddItem("No link", Nothing))
        Map.Selection.Add(Documents.AddSubTopic("Not synced"))
        Map.Selection(1).Hyperlinks.Add(New Hyperlink With {.Address = Site.Url & "/Plan.txt"})
        Assert.False(Host.Commands("c_ConvertHyperlinks").IsEnabled())
    End Sub

    <Theory>
    <InlineData(True)>
    <InlineData(False)>
    Public Sub Convert_AMissingFile_ReportsAConnectionProblem_AndAttachesNothingForIt(ByVal online As Boolean)
        Budget.Hyperlinks(0).Address = Site.Url & "/Missing.txt"
        ' A same-named file left in the add-in's default temp folder checks that a stale earlier
        ' download is not attached for the failed one; it is removed after the click.
        Dim earlierDownload As String = Path.Combine(Directory.CreateDirectory(CydeTor.s_DefaultTempFolder).FullName, "Missing.txt")
        File.WriteAllText(earlierDownload, "removed from the site since")
        AnswerServerType(online)
        AnswerLogin(New List(Of String))
        Assert.True(Click("c_ConvertHyperlinks"))
        File.Delete(earlierDownload)

        ' Last, since other messages may come first; Plan, whose file exists, is still converted.
        Assert.Equal("SharePoint Accelerator Connection Error!", Messages.Last())
        Assert.Equal("Plan.txt=the plan", AttachmentsOf(Plan))
        Assert.Equal("", AttachmentsOf(Budget))
    End Sub

End Class
