Option Strict On
Option Explicit On


Namespace My.Resources
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(), _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("CydeTor.Resources", GetType(Resources).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property

        '''<summary>
        '''  Overrides the current thread's CurrentUICulture property for all
        '''  resource lookups using this strongly typed resource class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property

        Friend ReadOnly Property Buy_URL() As String
            Get
                Return ResourceManager.GetString("Buy_URL", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Download_URL() As String
            Get
                Return ResourceManager.GetString("Download_URL", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MS_UserDefaultDirectory() As String
            Get
                Return ResourceManager.GetString("MS_UserDefaultDirectory", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property T_AppName() As String
            Get
                Return ResourceManager.GetString("T_AppName", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property T_BtnContinueCaption() As String
            Get
                Return ResourceManager.GetString("T_BtnContinueCaption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property T_BtnContinueTip() As String
            Get
                Return ResourceManager.GetString("T_BtnContinueTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property T_BtnEnterCaption() As String
            Get
                Return ResourceManager.GetString("T_BtnEnterCaption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property T_BtnEnterTip() As String
            Get
                Return ResourceManager.GetString("T_BtnEnterTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property T_BtnHelpCaption() As String
            Get
                Return ResourceManager.GetString("T_BtnHelpCaption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property T_BtnHelpImage() As String
            Get
                Return ResourceManager.GetString("T_BtnHelpImage", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property T_BtnHelpTip() As String
            Get
                Return ResourceManager.GetString("T_BtnHelpTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property T_BtnLicenseCaption() As String
            Get
                Return ResourceManager.GetString("T_BtnLicenseCaption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property T_BtnOKCaption() As String
            Get
                Return ResourceManager.GetString("T_BtnOKCaption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property T_BtnOKTip() As String
            Get
                Return ResourceManager.GetString("T_BtnOKTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property T_BtnPurchaseCaption() As String
            Get
                Return ResourceManager.GetString("T_BtnPurchaseCaption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property T_BtnPurchaseTip() As String
            Get
                Return ResourceManager.GetString("T_BtnPurchaseTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property T_ChkShowSplashCaption() As String
            Get
                Return ResourceManager.GetString("T_ChkShowSplashCaption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property T_ChkShowSplashTip() As String
            Get
                Return ResourceManager.GetString("T_ChkShowSplashTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property T_LanguageCode() As String
            Get
                Return ResourceManager.GetString("T_LanguageCode", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property T_LicenseInvalid() As String
            Get
                Return ResourceManager.GetString("T_LicenseInvalid", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property T_LicenseKeyMissing() As String
            Get
                Return ResourceManager.GetString("T_LicenseKeyMissing", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property T_LicenseTip() As String
            Get
                Return ResourceManager.GetString("T_LicenseTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property T_LicenseTrialExpired() As String
            Get
                Return ResourceManager.GetString("T_LicenseTrialExpired", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property T_LicenseTrialExpiringNow() As String
            Get
                Return ResourceManager.GetString("T_LicenseTrialExpiringNow", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property T_LicenseTrialIsExpiring() As String
            Get
                Return ResourceManager.GetString("T_LicenseTrialIsExpiring", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property T_LicenseValid() As String
            Get
                Return ResourceManager.GetString("T_LicenseValid", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property T_RegKeyOptions() As String
            Get
                Return ResourceManager.GetString("T_RegKeyOptions", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property T_SplashBody() As String
            Get
                Return ResourceManager.GetString("T_SplashBody", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property T_SplashCaption() As String
            Get
                Return ResourceManager.GetString("T_SplashCaption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property T_SplashCopy() As String
            Get
                Return ResourceManager.GetString("T_SplashCopy", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property T_SplashLicense() As String
            Get
                Return ResourceManager.GetString("T_SplashLicense", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property T_SplashTitle() As String
            Get
                Return ResourceManager.GetString("T_SplashTitle", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property T_SplashVersion() As String
            Get
                Return ResourceManager.GetString("T_SplashVersion", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property T_TabCaption() As String
            Get
                Return ResourceManager.GetString("T_TabCaption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property T_TextSplitter() As String
            Get
                Return ResourceManager.GetString("T_TextSplitter", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property T_URLHelp() As String
            Get
                Return ResourceManager.GetString("T_URLHelp", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property T_URLPurchase() As String
            Get
                Return ResourceManager.GetString("T_URLPurchase", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property T_URLSupport() As String
            Get
                Return ResourceManager.GetString("T_URLSupport", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Web_URL() As String
            Get
                Return ResourceManager.GetString("Web_URL", resourceCulture)
            End Get
        End Property
    End Module
End Namespace
