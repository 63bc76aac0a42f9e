Imports System.IO
Imports Extensibility
Imports Microsoft.Win32
Imports Mindjet.MindManager.Interop
Imports Xunit

Public Class StartTests
    Inherits AddInTest

    ''' <summary>
    ''' This is the icon folder next to the test output. The checked-out icon signature is computed
    ''' from it.
    ''' </summary>
    Private Shared ReadOnly ImagesFolder As String = Path.Combine(OutputFolder, "Images")

    <Fact>
    Public Sub Load_WritesDefaultSettingsAndAddsTheRibbonItems()
        ' The registry starts without add-in settings here, so Load must write the defaults
        ' checked below.
        Load()

        Dim settings As RegistryKey = Registry.CurrentUser.OpenSubKey(CydeTor.SpaRegistrySettingsKey)
        Assert.Equal("html, htm, css", settings.GetValue("FileTypes"))
        Assert.Equal("True", settings.GetValue("UseCheckedOutMarker"))
        Assert.Equal("True", settings.GetValue("UseCheckedOutBoundary"))
        Assert.NotNull(Registry.CurrentUser.OpenSubKey(CydeTor.SpaRegistryServerListKey))

        Dim menu As Control = Host.Ribbon.Tabs(1).Groups(0).GroupControls(0)
        Dim items As List(Of Control) = menu.Controls.Cast(Of Control)().ToList()
        Assert.Equal({"SharePoint Accelerator",
                      "Convert SharePoint Hyperlinks to Attachments", "Highlight SharePoint Checked-Out Items",
                      "Sort SharePoint Topics by Property Value", "Filter SharePoint Topics by Property Value", Nothing,
                      "SharePoint Accelerator Settings", Nothing, "User Guide"}, items.Select(Function(c) c.Caption))
        Dim buttons As List(Of Control) = items.Where(Function(c) c.Command IsNot Nothing).ToList()
        Assert.Equal(6, buttons.Count)
        ' Each command's image must exist on disk at the path the add-in gives it.
        Assert.All(buttons, Sub(b) Assert.True(File.Exists(b.Command.ImagePath)))
        Assert.Equal(Host.Utilities.GetCustomIconSignature(Path.Combine(ImagesFolder, "Document_Checked_Out.ico")),
                     CydeTor.str_CheckedOutDocumentIconSignature)
    End Sub

    <Fact>
    Public Sub AddInFolder_WithSpacesAndAccents_HoldsTheImagesAndResources()
        ' The folder name contains spaces and an accented letter, so path handling is tested with
        ' such characters. The process id keeps runs from sharing a folder.
        Dim folder As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "spa tésts " & Process.GetCurrentProcess().Id)).FullName
        File.Copy(GetType(AddInTest).Assembly.Location, Path.Combine(folder, "Tests.dll"), True)
        ' The copied assembly is loaded from its new location and called through reflection. This
        ' way the directory functions resolve paths against that folder rather than the original
        ' build folder.
        Dim functions As Type = Reflection.Assembly.LoadFile(Path.Combine(folder, "Tests.dll")).GetType("CydeTor.M_Functions")
        Assert.Equal(Path.Combine(folder, "Images"), functions.GetMethod("f_ImageDirectory").Invoke(Nothing, Nothing))
        Assert.Equal(Path.Combine(folder, "Resources"), functions.GetMethod("f_ResourceDirectory").Invoke(Nothing, Nothing))
    End Sub

    <Fact>
    Public Sub Load_KeepsTheUsersOwnSettings()
        ' A user value already exists before Load. It must survive, and GetFileTypes returns it in
        ' lower case.
        Registry.CurrentUser.CreateSubKey(CydeTor.SpaRegistrySettingsKey).SetValue("FileTypes", "PDF, htm")
        Load()
        Assert.Equal("pdf, htm", CydeTor.GetFileTypes())
    End Sub

    <Fact>
    Public Sub Start_WithoutAValidKey_ShowsTheSplashEveryTime_WithItsCheckboxDisabled()
        ' ShowSplash is off, yet the splash must still appear, because no valid licence key is
        ' stored.
        CydeTor.OOptions.ShowSplash = False
        Dim status, enteredStatus As String
        Dim enteredColor As System.Drawing.Color
        Dim checkboxEnabled As Boolean = True
        ' The handler only records values while the splash is open. The assertions run after Load
        ' returns.
        WhenShown(Of CydeTor.F_Splash)(
            Sub(splash)
                Assert.Equal("SharePoint Accelerator for MindManager 15", splash.Text)
                Assert.Equal("Version " & CydeTor.f_GetAppVersion() & " (build " & CydeTor.f_GetAppBuild() & ")", splash.lblSplashVersion.Text)
                Assert.Equal("Help", splash.btnHelp.Text)
                Assert.Equal("Show this screen each time MindManager starts. The commands are on the Advanced tab.",
                             splash.tipShowSplash.GetToolTip(splash.chkShowSplash))
                status = splash.lblLicenseStatus.Text
                ' This key is expected to be rejected, which turns the status red and changes its
                ' text.
                splash.txtLicense.Text = "ABCD-1234"
                splash.btnEnter.PerformClick()
                enteredStatus = splash.lblLicenseStatus.Text
                enteredColor = splash.lblLicenseStatus.BackColor
                checkboxEnabled = splash.chkShowSplash.Enabled
                splash.chkShowSplash.Checked = True
                splash.btnContinue.PerformClick()
            End Sub)
        Load(splash:=True)

        Assert.Equal("Licence key missing: enter your key, or purchase one", status)
        Assert.Equal("Licence key invalid: check the key, or purchase one", enteredStatus)
        Assert.Equal(System.Drawing.Color.LightCoral, enteredColor)
        Assert.False(checkboxEnabled)
        Assert.False(CydeTor.OOptions.ShowSplash)
        ' The six commands are registered even though the key is invalid.
        Assert.Equal(6, Host.Commands.Count)

        Dim shownAgain As Boolean = False
        WhenShown(Of CydeTor.F_Splash)(Sub(splash)
                                           shownAgain = True
                                           splash.Close()
                                       End Sub)
        ' A second startup connection must show the splash again, which proves it appears at every
        ' start.
        Call New CydeTor.Connect().OnConnection(New Application, ext_ConnectMode.ext_cm_Startup, Nothing, Nothing)
        Assert.True(shownAgain)
    End Sub

    <Fact>
    Public Sub HelpF1AndPurchase_AskTheSystemToOpenTheirPages()
        ' Mono here can't hand a URL to the desktop, so each request fails in Process.Start, called by the splash.
        Dim failures As New List(Of Exception)
        WhenShown(Of CydeTor.F_Splash)(
            Sub(splash)
                ' OnKeyDown is not public, so it is invoked through reflection. Any exception
                ' therefore arrives wrapped in a TargetInvocationException.
                Dim pressF1 As Action = Sub() splash.GetType().GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).
                                            Invoke(splash, {New KeyEventArgs(Keys.F1)})
                For Each press As Action In {pressF1, Sub() splash.btnHelp.PerformClick(), Sub() splash.btnPurchase.PerformClick()}
                    Try
                        press()
                    Catch ex As Reflection.TargetInvocationException
                        failures.Add(ex.InnerException)
                    Catch ex As ComponentModel.Win32Exception
                        failures.Add(ex)
                    End Try
                Next
                splash.Close()
            End Sub)
        Load(splash:=True)

        Assert.Equal(3, failures.Count)
        ' Each stack trace must show Process.Start with an F_Splash frame somewhere after it,
        ' across lines. This confirms the splash itself made the request.
        Assert.All(failures, Sub(failure) Assert.Matches("Process\.Start(.|\n)*CydeTor\.F_Splash", failure.StackTrace))
    End Sub

End Class
