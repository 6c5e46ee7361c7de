Option Strict On
Option Explicit On

Namespace My.Resources
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()>  _
    Friend Class MainLang
        
        Private Shared resourceMan As Global.System.Resources.ResourceManager
        
        Private Shared resourceCulture As Global.System.Globalization.CultureInfo
        
        <Global.System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")>  _
        Friend Sub New()
            MyBase.New
        End Sub
        
        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("SWMain.MainLang", GetType(MainLang).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property
        
        '''<summary>
        '''  Overrides the current thread's CurrentUICulture property for all
        '''  resource lookups using this strongly typed resource class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Shared Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set
                resourceCulture = value
            End Set
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend Shared ReadOnly Property AppMessage() As String
            Get
                Return ResourceManager.GetString("AppMessage", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend Shared ReadOnly Property AppMessageConfirm() As String
            Get
                Return ResourceManager.GetString("AppMessageConfirm", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend Shared ReadOnly Property AppUnauthorizedActionAlert() As String
            Get
                Return ResourceManager.GetString("AppUnauthorizedActionAlert", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend Shared ReadOnly Property LoginFrmCityAlert() As String
            Get
                Return ResourceManager.GetString("LoginFrmCityAlert", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend Shared ReadOnly Property LoginFrmCityLbl() As String
            Get
                Return ResourceManager.GetString("LoginFrmCityLbl", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend Shared ReadOnly Property LoginFrmDepotAlert() As String
            Get
                Return ResourceManager.GetString("LoginFrmDepotAlert", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend Shared ReadOnly Property LoginFrmDepotLbl() As String
            Get
                Return ResourceManager.GetString("LoginFrmDepotLbl", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend Shared ReadOnly Property LoginFrmExitBtn() As String
            Get
                Return ResourceManager.GetString("LoginFrmExitBtn", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend Shared ReadOnly Property LoginFrmLoginBtn() As String
            Get
                Return ResourceManager.GetString("LoginFrmLoginBtn", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend Shared ReadOnly Property LoginFrmOwnerAlert() As String
            Get
                Return ResourceManager.GetString("LoginFrmOwnerAlert", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend Shared ReadOnly Property LoginFrmOwnerLbl() As String
            Get
                Return ResourceManager.GetString("LoginFrmOwnerLbl", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend Shared ReadOnly Property LoginFrmPasswordAlert() As String
            Get
                Return ResourceManager.GetString("LoginFrmPasswordAlert", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend Shared ReadOnly Property LoginFrmPasswordLbl() As String
            Get
                Return ResourceManager.GetString("LoginFrmPasswordLbl", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend Shared ReadOnly Property LoginFrmPlantAlert() As String
            Get
                Return ResourceManager.GetString("LoginFrmPlantAlert", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend Shared ReadOnly Property LoginFrmPlantLbl() As String
            Get
                Return ResourceManager.GetString("LoginFrmPlantLbl", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend Shared ReadOnly Property LoginFrmTitleLbl() As String
            Get
                Return ResourceManager.GetString("LoginFrmTitleLbl", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend Shared ReadOnly Property LoginFrmUsernameAlert() As String
            Get
                Return ResourceManager.GetString("LoginFrmUsernameAlert", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend Shared ReadOnly Property LoginFrmUsernameLbl() As String
            Get
                Return ResourceManager.GetString("LoginFrmUsernameLbl", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend Shared ReadOnly Property MenuFrmCreateManifest() As String
            Get
                Return ResourceManager.GetString("MenuFrmCreateManifest", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend Shared ReadOnly Property MenuFrmCreateManifestSuccessfully() As String
            Get
                Return ResourceManager.GetString("MenuFrmCreateManifestSuccessfully", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend Shared ReadOnly Property MenuFrmDepotLbl() As String
            Get
                Return ResourceManager.GetString("MenuFrmDepotLbl", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend Shared ReadOnly Property MenuFrmLogoutBtn() As String
            Get
                Return ResourceManager.GetString("MenuFrmLogoutBtn", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend Shared ReadOnly Property MenuFrmOwnerLbl() As String
            Get
                Return ResourceManager.GetString("MenuFrmOwnerLbl", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend Shared ReadOnly Property MenuFrmUserNameLbl() As String
            Get
                Return ResourceManager.GetString("MenuFrmUserNameLbl", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend Shared ReadOnly Property UpdateFrmErrorInstallingUpdates() As String
            Get
                Return ResourceManager.GetString("UpdateFrmErrorInstallingUpdates", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend Shared ReadOnly Property UpdateFrmErrorQueryingUpdates() As String
            Get
                Return ResourceManager.GetString("UpdateFrmErrorQueryingUpdates", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend Shared ReadOnly Property UpdateFrmThereAreNUpgradeAvailable() As String
            Get
                Return ResourceManager.GetString("UpdateFrmThereAreNUpgradeAvailable", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend Shared ReadOnly Property UpdatesFrmNoUpdatesAvailable() As String
            Get
                Return ResourceManager.GetString("UpdatesFrmNoUpdatesAvailable", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend Shared ReadOnly Property UpdatesFrmThereIsAnUpdateAvailable() As String
            Get
                Return ResourceManager.GetString("UpdatesFrmThereIsAnUpdateAvailable", resourceCulture)
            End Get
        End Property
    End Class
End Namespace
