Imports System.Collections.Specialized
Imports System.Configuration

''' <summary>
''' Program start and the globals the forms share: the main window, the login dialog, the lists
''' the login dialog offers, and the node settings of App.config.
''' </summary>
Public Module AppModule
    Public _LoginForm As LoginFrm
    Public _MenuFrm As MainForm
    Public _HashTables As Hashtable
    Public AppConfiguration As AppConfigurationSettings

    ''' <summary>
    ''' The main window and the login dialog share one security context. The login lists are read
    ''' before the dialog is made, because its constructor starts the worker that reads them. The
    ''' main window opens the login dialog when it is first shown.
    ''' </summary>
    <STAThread>
    Public Sub Main()
        Application.EnableVisualStyles()
        Application.SetCompatibleTextRenderingDefault(False)
        InitializeAppConfiguration()
        Dim ctx As New SWSecure.SecurityContext
        _HashTables = New ServiceMain().QueryHashTables()
        _MenuFrm = New MainForm(ctx)
        _LoginForm = New LoginFrm(ctx)
        ' Under Mono, Application.Exit called from the login dialog ends only the dialog's message
        ' loop, and the main loop goes on waiting for a main window that is gone. Once it is
        ' disposed, a timer tick ends the main loop (a tick taken by the dialog's loop does nothing).
        Dim context As New ApplicationContext(_MenuFrm)
        Dim ending As New Timer With {.Interval = 100}
        AddHandler ending.Tick, Sub() context.ExitThread()
        AddHandler _MenuFrm.Disposed, Sub()
                                          context.MainForm = Nothing
                                          ending.Start()
                                      End Sub
        Application.Run(context)
    End Sub

    ''' <summary>
    ''' Protects (True) or unprotects (False) the connectionStrings section of the program's config
    ''' file with UserProtectedConfigurationProvider, named in App.config. Mono implements neither
    ''' DataProtectionConfigurationProvider nor the reading back of RsaProtectedConfigurationProvider,
    ''' and saves a protected section only in Full mode.
    ''' </summary>
    Public Sub EncryptAppConfiguration(Encrypt As Boolean)
        Dim config = ConfigurationManager.OpenExeConfiguration(ConfigurationUserLevel.None)
        Dim section = config.ConnectionStrings.SectionInformation
        If section.IsProtected = Encrypt Then Return
        If Encrypt Then section.ProtectSection("UserProtectedConfigurationProvider") Else section.UnprotectSection()
        section.ForceSave = True
        config.Save(ConfigurationSaveMode.Full)
    End Sub

    ''' <summary>
    ''' (Re)reads appSettings, where the Node* settings of the SQL*Loader command line are.
    ''' </summary>
    Public Sub InitializeAppConfiguration()
        ConfigurationManager.RefreshSection("appSettings")
        AppConfiguration = New AppConfigurationSettings With {.Settings = ConfigurationManager.AppSettings}
    End Sub

    ''' <summary>
    ''' Refreshes the node settings before the program restarts through the splash screen.
    ''' </summary>
    Public Sub UpdateNode()
        InitializeAppConfiguration()
    End Sub

    Public Class AppConfigurationSettings
        Public Settings As NameValueCollection
    End Class
End Module
