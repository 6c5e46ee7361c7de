' Main MDI window that shows its menus, toolbar and info panel only while the shared security
' context is authenticated, and opens query and interface forms that all receive that context. The
' constructor stores the context and loads localized labels. When the form is first shown,
' InitializeSecurityContext either reveals the controls with the user, depot and owner names, or
' hides them and opens the shared login dialog. Logout hides the controls, logs the context out,
' closes MDI children and shows the login dialog again. LogoutSplashScreen does the same teardown,
' then launches SplashScreen.exe and ends the process, and closing this window logs out and exits
' the application.
Imports SWSecure
Imports CCLControls
Public Class MainForm
    ''' <summary>
    ''' Passed to every child form opened from the menus; its IsAuthenticated value decides whether
    ''' the window's controls are usable.
    ''' </summary>
    Private ctx As SWSecure.SecurityContext
    Public Id As String = String.Empty
    Public Sub New(ByRef ctx As SWSecure.SecurityContext)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        Me.ctx = ctx
        ' Runs after InitializeComponent because the labels it sets are created there; before that
        ' call they are Nothing.
        SetResources()
    End Sub
    ''' <summary>
    ''' Title falls back to the assembly name without its extension when no assembly title is set,
    ''' e.g. an AssemblyName of "Wms.App" gives "Wms". The resource set is disposed once the labels
    ''' are read, and a key missing from it makes GetString return Nothing.
    ''' </summary>
    <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining Or System.Runtime.CompilerServices.MethodImplOptions.NoOptimization)> Private Sub SetResources()
        Using res As New Resources.ResXResourceSet(My.Resources.langFile)
            If My.Application.Info.Title <> "" Then
                Me.Text = My.Application.Info.Title
            Else
                Me.Text = System.IO.Path.GetFileNameWithoutExtension(My.Application.Info.AssemblyName)
            End If
            ' This caption is replaced by the user name in InitializeSecurityContext once the
            ' context is authenticated.
            Me.TsbUserName.Text = res.GetString("MenuFrmUserNameLbl")
            Me.TsbLogout.Text = res.GetString("MenuFrmLogoutBtn")
            Me.LblOwner.Text = res.GetString("MenuFrmOwnerLbl")
            Me.LblDepot.Text = res.GetString("MenuFrmDepotLbl")
        End Using
    End Sub

    ''' <summary>
    ''' Shown fires after the window is first displayed, so the login dialog appears over the
    ''' visible main form.
    ''' </summary>
    Private Sub MDIParent_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        InitializeSecurityContext()
    End Sub
    ''' <summary>
    ''' The two branches mirror each other. When authenticated, ctx.Depot and ctx.Owner must be
    ''' non-null or filling the labels throws. Otherwise the login dialog blocks here, and this
    ''' method does not check the context again after it returns.
    ''' </summary>
    Public Sub InitializeSecurityContext()
        If ctx.IsAuthenticated Then
            Me.TsbUserName.Text = ctx.UserName

            Me.MenuStrip.Enabled = True
            Me.ToolStrip.Enabled = True
            Me.PanelInfo.Enabled = True

            Me.MenuStrip.Visible = True
            Me.ToolStrip.Visible = True
            Me.PanelInfo.Visible = True

            Me.LblDepotValue.Text = ctx.Depot.DPT_NAME
            Me.LblOwnerValue.Text = ctx.Owner.OWN_NAME

        Else
            Me.MenuStrip.Enabled = False
            Me.ToolStrip.Enabled = False
            Me.PanelInfo.Enabled = False

            Me.MenuStrip.Visible = False
            Me.ToolStrip.Visible = False
            Me.PanelInfo.Visible = False
            ' ShowDialog is modal. _LoginForm is one shared AppModule instance that is reused for
            ' every login.
            AppModule._LoginForm.ShowDialog()
        End If
    End Sub

    Private Sub CerrarSesionToolStripMenuItem1_Click(sender As System.Object, e As System.EventArgs) Handles TsbLogout.Click
        Logout()
    End Sub
    ''' <summary>
    ''' Controls are disabled first so that no menu or toolbar action can start while the context is
    ''' being logged out and child windows are closed.
    ''' </summary>
    Public Sub Logout()
        Try
            Me.Cursor = Cursors.WaitCursor
            Me.MenuStrip.Enabled = False
            Me.ToolStrip.Enabled = False
            Me.PanelInfo.Enabled = False
            ctx.Logout()
            ' Loops backward because closing a form removes it from OpenForms. With three open
            ' forms, indexes 2, 1 and 0 are each visited once, while a forward loop would skip
            ' entries. Each close has its own Try so one failing form does not stop the others.
            For i As Integer = Application.OpenForms.Count - 1 To 0 Step -1
                Try
                    If Application.OpenForms.Item(i).IsMdiChild Then
                        Application.OpenForms(i).Close()
                    End If
                Catch ex As Exception
                    Debug.WriteLine(ex.Message)
                End Try
            Next
            Me.MenuStrip.Visible = False
            Me.ToolStrip.Visible = False
            Me.PanelInfo.Visible = False

            ' The shared login form is reset before it is shown again for the next session.
            AppModule._LoginForm.ReInitialize()
            AppModule._LoginForm.ShowDialog()
        Catch ex As Exception
            Debug.WriteLine(ex.Message)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' Same teardown as Logout, except that PanelInfo is disabled but not hidden. It then calls
    ''' UpdateNode and starts SplashScreen.exe from the startup folder. The argument is ProductName
    ''' plus ".exe", e.g. "Wms" becomes "Wms.exe". Finally, Environment.Exit(1) ends the process
    ''' with exit code 1.
    ''' </summary>
    Public Sub LogoutSplashScreen()
        Try
            Me.Cursor = Cursors.WaitCursor
            Me.MenuStrip.Enabled = False
            Me.ToolStrip.Enabled = False
            Me.PanelInfo.Enabled = False
            ctx.Logout()
            For i As Integer = Application.OpenForms.Count - 1 To 0 Step -1
                Try
                    If Application.OpenForms.Item(i).IsMdiChild Then
                        Application.OpenForms(i).Close()
                    End If
                Catch ex As Exception
                    Debug.WriteLine(ex.Message)
                End Try
            Next
            Me.MenuStrip.Visible = False
            Me.ToolStrip.Visible = False
            AppModule._LoginForm.ReInitialize()
            AppModule.UpdateNode()
            Dim ps As ProcessStartInfo = New ProcessStartInfo(Application.StartupPath + "\SplashScreen.exe")
            Dim siparams As String = Application.ProductName + ".exe"
            ps.Arguments = siparams
            Process.Start(ps)
            System.Environment.Exit(1)
        Catch ex As Exception
            Debug.WriteLine(ex.Message)
            If Not ctx.IsAuthenticated Then AppModule._LoginForm.ShowDialog()
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' The empty override skips the base background painting entirely.
    ''' </summary>
    Protected Overrides Sub OnPaintBackground(ByVal e As System.Windows.Forms.PaintEventArgs)
    End Sub
    ''' <summary>
    ''' Logging out here closes the MDI children and also opens the login dialog modally before the
    ''' window finishes closing.
    ''' </summary>
    Private Sub MDIParent_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Try
            If ctx.IsAuthenticated Then Logout()
        Catch ex As Exception
            Debug.WriteLine(ex.Message)
        Finally
            ' Application.Exit is called only when the close did not already come from
            ' Application.Exit, so the whole application ends however this window is closed.
            If e.CloseReason <> CloseReason.ApplicationExitCall Then Application.Exit()
        End Try

    End Sub
    Private Sub StatusBarToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles StatusBarToolStripMenuItem.Click
        ' The status bar's visibility follows the menu item's Checked state.
        Me.StatusStrip.Visible = StatusBarToolStripMenuItem.Checked
    End Sub

    Private Sub CascadeToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CascadeToolStripMenuItem.Click
        Me.LayoutMdi(MdiLayout.Cascade)
    End Sub

    Private Sub TileVerticalToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TileVerticalToolStripMenuItem.Click
        Me.LayoutMdi(MdiLayout.TileVertical)
    End Sub

    Private Sub TileHorizontalToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TileHorizontalToolStripMenuItem.Click
        Me.LayoutMdi(MdiLayout.TileHorizontal)
    End Sub

    Private Sub ArrangeIconsToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ArrangeIconsToolStripMenuItem.Click
        Me.LayoutMdi(MdiLayout.ArrangeIcons)
    End Sub

    Private Sub CloseAllToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CloseAllToolStripMenuItem.Click
        ' Close all child forms of the parent.
        For Each ChildForm As Form In Me.MdiChildren
            ' MdiChildren returns an array, so closing forms inside the loop does not change the
            ' sequence being iterated.
            ChildForm.Close()
        Next
    End Sub

    ''' <summary>
    ''' Query forms open as non-modal MDI children inside this window, and each one gets the same
    ''' context.
    ''' </summary>
    Private Sub InventarioDeMaterialesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles InventarioDeMaterialesToolStripMenuItem.Click
        Dim frm As New QueryLpnItemsHistoryForm(ctx)

        frm.MdiParent = Me
        frm.Show()

    End Sub

    Private Sub LpnTransactionsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LpnTransactionsToolStripMenuItem.Click
        ' Construction and display are wrapped so that a failure is shown to the user through
        ' CCLUtilidades.ShowError. Handlers without this wrapper let the exception propagate.
        Try
            Dim frm As New QueryLpnMaterialTransactionsForm(ctx)

            frm.MdiParent = Me
            frm.Show()

        Catch ex As Exception
            CCLUtilidades.ShowError(ex)
        End Try
    End Sub

    Private Sub LPNToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LPNToolStripMenuItem.Click
        Dim frm As New QueryLpniItemsForm_Mod(ctx)

        frm.MdiParent = Me
        frm.Show()
    End Sub

    Private Sub ReplanishTaskToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ReplanishTaskToolStripMenuItem.Click
        Dim frm As New QueryReplenishTaskForm_Mod(ctx)

        frm.MdiParent = Me
        frm.Show()
    End Sub

    Private Sub InventoriesToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles InventoriesToolStripMenuItem1.Click
        Dim frm As New QueryInventoiresForm(ctx)

        frm.MdiParent = Me
        frm.Show()

    End Sub

    Private Sub LpnSettingsToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles LpnSettingsToolStripMenuItem1.Click
        Dim frm As New QueryLpnSettingsForm(ctx)

        frm.MdiParent = Me
        frm.Show()

    End Sub

    Private Sub ItemPrincingToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ItemPrincingToolStripMenuItem.Click
        Dim frm As New QueryItemPricingForm(ctx)

        frm.MdiParent = Me
        frm.Show()
    End Sub

    Private Sub InventariosAlmacenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles InventariosAlmacenToolStripMenuItem.Click
        Dim frm As New QueryInventoiresCycleCountingForm(ctx)

        frm.MdiParent = Me
        frm.Show()
    End Sub

    Private Sub ReservaDeInventarioToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ReservaDeInventarioToolStripMenuItem.Click
        Dim frm As New QueryVinLpnBookingsForm(ctx)

        frm.MdiParent = Me
        frm.Show()
    End Sub

    ''' <summary>
    ''' Interface forms open modally with ShowDialog rather than as MDI children, so the main window
    ''' is blocked until the form closes.
    ''' </summary>
    Private Sub LpnTransferToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LpnTransferToolStripMenuItem.Click
        Try
            Dim frm As New InterfaceLpnTransferMDI(ctx)

            frm.ShowDialog()

        Catch ex As Exception
            CCLUtilidades.ShowError(ex)
        End Try
    End Sub

    Private Sub LpnRelocateToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LpnRelocateToolStripMenuItem.Click
        Try
            Dim frm As New InterfaceLpnRelocateMDI(ctx)

            frm.ShowDialog()

        Catch ex As Exception
            CCLUtilidades.ShowError(ex)
        End Try
    End Sub

    Private Sub TrackingLpnsToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles TrackingLpnsToolStripMenuItem1.Click
        Try
            Dim frm As New QueryTinTackingLpnsForm(ctx)

            frm.MdiParent = Me
            frm.Show()

        Catch ex As Exception
            CCLUtilidades.ShowError(ex)
        End Try
    End Sub

    Private Sub ReplenishLabelsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ReplenishLabelsToolStripMenuItem.Click
        Try
            Dim frm As New InterfaceReplenishLabelsMDI(ctx)

            frm.ShowDialog()

        Catch ex As Exception
            CCLUtilidades.ShowError(ex)
        End Try
    End Sub

    Private Sub QualityStatesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles QualityStatesToolStripMenuItem.Click
        Try
            Dim frm As New QueryLpnQualityStatesForm(ctx)

            frm.MdiParent = Me
            frm.Show()

        Catch ex As Exception
            CCLUtilidades.ShowError(ex)
        End Try
    End Sub
End Class
