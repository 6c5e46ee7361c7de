' Builds the login dialog: it fills its labels from a language resource file, then loads the
' machine id and the city, plant, depot and owner lists on a background worker. When the worker
' finishes, the city combo is filled, and each selection change fills the next combo in the chain
' city → plant → depot → owner from lookups keyed by the parent's id. Login, run by the button or
' by Enter, validates all six inputs and calls SecurityContext.Login. On success it hands the
' context and id to the menu form and closes with OK; any other close exits the application.
Imports System.ComponentModel
Imports System.IO
Imports System.Reflection
Imports System.Resources
Imports System.Security.Permissions
Imports SWSecure

Public Class LoginFrm
    ''' <summary>
    ''' Security context passed in by the caller; Login is run on it, and the menu form is set up
    ''' once it succeeds.
    ''' </summary>
    Private ctx As SecurityContext
    Dim ServiceMain As IServiceMain = New ServiceMain()
    Private Win32_Id As Win32_Id = New Win32_Id
    ''' <summary>
    ''' Machine id written by the worker thread, shown in TxtId and passed to Login.
    ''' </summary>
    Dim Id As String = String.Empty
    Dim Cities As New List(Of TMT_CITIES)
    ''' <summary>
    ''' Plants, depots and owners map a parent id (CIT_ID, PLT_ID, DPT_ID) to the child list for
    ''' that parent, which drives the cascading combos.
    ''' </summary>
    Dim Plants As New Hashtable
    Dim Depots As New Hashtable
    Dim Owners As New Hashtable
    Private WithEvents BackgroundWorker1 As New ComponentModel.BackgroundWorker

    Public Sub New(ByRef _ctx As SecurityContext)
        ' Llamada necesaria para el Diseñador.
        InitializeComponent()
        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        Me.ctx = _ctx
        ' Texts are set before the worker starts, so the form is readable while the data loads.
        SetResources()
        StartWorker()
    End Sub


    Private Sub SetResources()
        Using resources = New ResXResourceSet(My.Resources.langFile)
            ' Uses the assembly title as the caption, or the assembly name without its extension
            ' when the title is empty.
            If My.Application.Info.Title <> "" Then
                Me.Text = My.Application.Info.Title
            Else
                Me.Text = System.IO.Path.GetFileNameWithoutExtension(My.Application.Info.AssemblyName)
            End If

            Me.LblTitle.Text = resources.GetString("LoginFrmTitleLbl")
            Me.BtnLogin.Text = resources.GetString("LoginFrmLoginBtn")
            Me.BtnExit.Text = resources.GetString("LoginFrmExitBtn")
            Me.LblUsername.Text = resources.GetString("LoginFrmUsernameLbl")
            Me.LblPassword.Text = resources.GetString("LoginFrmPasswordLbl")
            Me.LblCity.Text = resources.GetString("LoginFrmCityLbl")
            Me.LblPlant.Text = resources.GetString("LoginFrmPlantLbl")
            Me.LblDepot.Text = resources.GetString("LoginFrmDepotLbl")
            Me.LblOwner.Text = resources.GetString("LoginFrmOwnerLbl")

            Me.LblVersion.Text = Application.ProductVersion

        End Using

    End Sub

    Private Sub LoginFrm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Me.UsernameTextBox.Focus()
            ' Any failure here is treated as fatal: the message is shown and the application
            ' exits.
            EncryptAppConfiguration(True)
        Catch ex As Exception
            MessageBox.Show("Error; " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
            Application.Exit()
        End Try
    End Sub

    ''' <summary>
    ''' Checks every field rather than stopping at the first gap, so a single message box lists all
    ''' the missing items. Returns False when any field is empty or unselected.
    ''' </summary>
    Private Function ValidateForm() As Boolean
        Dim valido As Boolean = True
        Dim mensaje As String = ""

        Using resources As ResXResourceSet = New ResXResourceSet(My.Resources.langFile)
            If Me.UsernameTextBox.Text.Trim() = "" Then
                mensaje &= "" & resources.GetString("LoginFrmUsernameAlert") & "" & vbLf
                valido = False
            End If

            If Me.PasswordTextBox.Text.Trim() = "" Then
                mensaje &= "" & resources.GetString("LoginFrmPasswordAlert") & "" & vbLf
                valido = False
            End If

            If Me.CmbCities.SelectedValue Is Nothing Then
                mensaje &= "" & resources.GetString("LoginFrmCityAlert") & "" & vbLf
                valido = False
            End If

            If Me.CmbPlants.SelectedValue Is Nothing Then
                mensaje &= "" & resources.GetString("LoginFrmPlantAlert") & "" & vbLf
                valido = False
            End If

            If Me.CmbDepots.SelectedValue Is Nothing Then
                mensaje &= "" & resources.GetString("LoginFrmDepotAlert") & "" & vbLf
                valido = False
            End If

            If Me.CmbOwners.SelectedValue Is Nothing Then
                mensaje &= "" & resources.GetString("LoginFrmOwnerAlert") & "" & vbLf
                valido = False
            End If

            If valido = False Then
                MessageBox.Show(mensaje, resources.GetString("TibInboundOrdersMsgBoxNotValidAlert"), MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
            End If
        End Using

        Return valido

    End Function

    ''' <summary>
    ''' Shared by the login button and the Enter key; it does nothing beyond the validation message
    ''' when ValidateForm fails.
    ''' </summary>
    Public Sub ActionForm()
        Try
            Dim valido As Boolean = ValidateForm()
            Dim pwd As String
            Dim username As String
            Dim City As TMT_CITIES
            Dim plant As TMT_PLANTS
            Dim depot As TMT_DEPOTS
            Dim owner As TMT_OWNERS

            If valido = True Then
                Me.Cursor = Cursors.WaitCursor

                username = Me.UsernameTextBox.Text.Trim()
                pwd = Me.UsernameTextBox.Text.Trim()

                City = New TMT_CITIES
                ' ValueMember is never set on these combos, so SelectedValue is the bound item
                ' itself. Each item goes to ServiceMain.CopyObject along with a new instance, and
                ' the returned object is kept.
                City = ServiceMain.CopyObject(Me.CmbCities.SelectedValue, City)
                plant = New TMT_PLANTS
                plant = ServiceMain.CopyObject(Me.CmbPlants.SelectedValue, plant)
                depot = New TMT_DEPOTS
                depot = ServiceMain.CopyObject(Me.CmbDepots.SelectedValue, depot)
                owner = New TMT_OWNERS
                owner = ServiceMain.CopyObject(Me.CmbOwners.SelectedValue, owner)
                Try
                    Me.Cursor = Cursors.WaitCursor
                    Me.BtnLogin.Enabled = False
                    ' Receives the untrimmed textbox values. A False result leaves the form open
                    ' with no extra message, and an exception is shown as an unauthorized-action
                    ' alert.
                    valido = ctx.Login(UsernameTextBox.Text, PasswordTextBox.Text, City, plant, depot, owner, Id)
                    If (valido) Then
                        ' The menu form is prepared before DialogResult is set, so it is ready
                        ' when the caller checks OK.
                        _MenuFrm.InitializeSecurityContext()
                        _MenuFrm.Id = Id
                        EncryptAppConfiguration(True)
                        Me.DialogResult = DialogResult.OK
                        Me.Close()
                    End If
                Catch ex As Exception
                    MessageBox.Show(ex.Message, Util.GetResxMessage("AppUnauthorizedActionAlert"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
                Finally
                    ' Runs on success, failure and exception alike, so the button is usable again
                    ' for another attempt.
                    Me.Cursor = Cursors.Default
                    Me.BtnLogin.Enabled = True
                End Try

            End If

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MessageBox.Show("Error; " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub

    Private Sub OK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnLogin.Click
        Me.ActionForm()
    End Sub

    Private Sub Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click

        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Application.Exit()
    End Sub

    Private Sub LoginForm_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        ' Application.Exit raises FormClosing with ApplicationExitCall, so that case is skipped to
        ' avoid calling Exit again. Closing without OK (for example with the window's close box)
        ' ends the application instead of returning to the caller.
        If Me.DialogResult <> System.Windows.Forms.DialogResult.OK AndAlso e.CloseReason <> CloseReason.ApplicationExitCall Then
            Application.Exit()
        End If

    End Sub

    ''' <summary>
    ''' Clears only the password box of _LoginForm, so the username and combo selections stay for
    ''' the next attempt.
    ''' </summary>
    Public Sub ReInitialize()
        _LoginForm.PasswordTextBox.Text = ""
    End Sub

    Public Sub StartWorker()
        ' Starting a BackgroundWorker that is already busy throws, so a second call while loading
        ' is ignored.
        If Me.BackgroundWorker1.IsBusy Then
        Else
            Me.BackgroundWorker1.RunWorkerAsync()
        End If
    End Sub
    ''' <summary>
    ''' Runs off the UI thread, so it only fills fields; the controls are updated in
    ''' RunWorkerCompleted. Each list is replaced only if its key exists in _HashTables; otherwise
    ''' the empty default stays. Errors are only written to debug output, so the combos may stay
    ''' empty.
    ''' </summary>
    Private Sub BackgroundWorker1_DoWork(ByVal sender As Object, e As DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        Try
            Id = Me.Win32_Id.MachineId(False)
            If _HashTables.ContainsKey("lc") Then
                Cities = _HashTables("lc")
            End If
            If _HashTables.ContainsKey("hi") Then
                Plants = _HashTables("hi")
            End If
            If _HashTables.ContainsKey("ha") Then
                Depots = _HashTables("ha")
            End If
            If _HashTables.ContainsKey("hp") Then
                Owners = _HashTables("hp")
            End If

        Catch ex As Exception
            Debug.WriteLine(ex.Message)
        End Try
    End Sub

    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As Object, ByVal e As RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        Try
            Me.TxtId.Text = Id
            ' Binding the list selects its first item and fires the cascade. Setting SelectedIndex
            ' to -1 afterwards clears the selection, and the handler then empties the dependent
            ' combos, so the user must choose a city.
            Me.CmbCities.DataSource = Cities
            Me.CmbCities.DisplayMember = "CIT_NAME"
            Me.CmbCities.SelectedIndex = -1
            Me.UsernameTextBox.Focus()
        Catch ex As Exception
            Debug.WriteLine(ex.Message)
        End Try
    End Sub

    Private Sub CmbCities_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbCities.SelectedIndexChanged
        Try
            ' The three dependents are cleared before the null check. Choosing a new city, or
            ' clearing it, therefore never leaves a stale plant, depot or owner.
            Me.CmbPlants.DataSource = Nothing
            Me.CmbDepots.DataSource = Nothing
            Me.CmbOwners.DataSource = Nothing

            If Me.CmbCities.SelectedValue Is Nothing Then Exit Sub
            ' If the city's id has no entry in Plants, the plant combo stays empty, and
            ' ValidateForm will then report the missing plant.
            Dim City As TMT_CITIES = Me.CmbCities.SelectedValue
            If Plants.ContainsKey(City.CIT_ID) Then
                Me.CmbPlants.DataSource = CType(Plants(City.CIT_ID), List(Of TMT_PLANTS))
                Me.CmbPlants.DisplayMember = "PLT_NAME"
            End If

        Catch ex As Exception
            Debug.WriteLine("CmbCiudades_SelectedIndexChanged; " & ex.Message)
        End Try
    End Sub

    Private Sub CmbPlants_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbPlants.SelectedIndexChanged
        Try
            Me.CmbDepots.DataSource = Nothing

            If Me.CmbPlants.SelectedValue Is Nothing Then Exit Sub
            Dim plant As TMT_PLANTS = Me.CmbPlants.SelectedValue
            If Depots.ContainsKey(plant.PLT_ID) Then
                ' Setting this DataSource fires CmbDepots_SelectedIndexChanged, which in the same
                ' way fills the owners for the first depot.
                Me.CmbDepots.DataSource = Depots(plant.PLT_ID)
                Me.CmbDepots.DisplayMember = "DPT_NAME"
            End If

        Catch ex As Exception
            Debug.WriteLine("CmbInstalaciones_SelectedIndexChanged; " & ex.Message)
        End Try
    End Sub
    Private Sub CmbDepots_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbDepots.SelectedIndexChanged
        Try
            Me.CmbOwners.DataSource = Nothing

            If Me.CmbDepots.SelectedValue Is Nothing Then Exit Sub
            Dim depot As TMT_DEPOTS = Me.CmbDepots.SelectedValue
            If Owners.ContainsKey(depot.DPT_ID) Then
                Me.CmbOwners.DataSource = Owners(depot.DPT_ID)
                Me.CmbOwners.DisplayMember = "OWN_NAME"
            End If
        Catch ex As Exception
            Debug.WriteLine("CmbAlmacenes_SelectedIndexChanged; " & ex.Message)
        End Try

    End Sub
    Private Sub ComboBox_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) _
         Handles UsernameTextBox.KeyUp, PasswordTextBox.KeyUp, CmbCities.KeyUp, CmbPlants.KeyUp, CmbDepots.KeyUp, CmbOwners.KeyUp
        ' Key value 13 is Enter, so pressing Enter in any textbox or combo submits the form.
        If e.KeyValue = 13 Then
            ActionForm()
        End If
    End Sub

End Class
