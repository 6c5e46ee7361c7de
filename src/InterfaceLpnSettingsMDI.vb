' Runs a four-step wizard inside an MDI parent window, with one child form per step kept in an
' ordered list and a zero-based index marking the visible step. Load creates all four children and
' shows the first. Next validates step one, then rebuilds the step-two form from step one's
' parameters and starts its worker. It initializes steps three and four only when they are
' reached, using the security context, Uid, the pricing id and CountRegister. Back re-shows
' earlier children, and Next on the last step closes the window with an OK result.
Imports PRIVEREL.InterfaceLpnSettingsForm3
Public Class InterfaceLpnSettingsMDI

    Dim ctx As SWSecure.SecurityContext
    ''' <summary>
    ''' Position in this list equals the step number, and BtnBack and BtnNext index into it through
    ''' _index.
    ''' </summary>
    Private _forms As New List(Of Form)
    ''' <summary>
    ''' Zero-based current step; LblStep shows it plus one, so index 1 reads as step 2 of 4.
    ''' </summary>
    Private _index As Integer = 0
    ''' <summary>
    ''' Stays empty here and is handed to the first child's Initialize on load.
    ''' </summary>
    Private Parameters As Hashtable = New Hashtable()
    Public Uid As String
    Public CountRegister As String
    Private _LpnItemPricingId As Long = 0
    Public Sub New(ByRef _ctx As SWSecure.SecurityContext, LpnItemPricingId As Long)
        ' Llamada necesaria para el diseñador.
        InitializeComponent()
        ctx = _ctx
        _LpnItemPricingId = LpnItemPricingId
        Me.lblLpnSettingId.Text = _LpnItemPricingId

        SetResources()

    End Sub

    Private Sub BtnBack_Click(sender As Object, e As EventArgs) Handles BtnBack.Click
        ' Switches on the target step: going to step 0 disables Back, and returning from the last
        ' step (index 3 to 2) makes Back visible again after step four hid it. When _index is 0
        ' the target is -1, so the handler exits without changing anything.
        Select Case _index - 1
            Case 0
                BtnBack.Enabled = False
            Case 1
                BtnBack.Enabled = True
            Case 2
                BtnBack.Visible = True
            Case Else
                Exit Sub
        End Select

        _index -= 1

        ' The previous child is shown and brought to front, but the child being left is not closed
        ' or hidden.
        _forms(_index).MdiParent = Me
        _forms(_index).Show()
        _forms(_index).BringToFront()
        LblStep.Text = (Me._index + 1).ToString & Util.GetResxMessage("VinLpnRelocateInterfaceOfLbl") & Me._forms.Count
    End Sub

    Private Sub BtnNext_Click(sender As Object, e As EventArgs) Handles BtnNext.Click
        Try
            Select Case _index
                Case 0
                    Dim frm As InterfaceLpnSettingsForm1 = _forms(_index)
                    ' The wizard stays on step one until its constraints validate.
                    If Not frm.ValidateConstrains() Then Exit Sub
                    BtnBack.Enabled = True
                    BtnNext.Text = Util.GetResxMessage("VinLpnRelocateInterfaceNextBtn")
                    _index += 1

                    ' The step-two form made in Load has no real arguments, so it is closed,
                    ' disposed and replaced by one built from step one's parameters. This happens
                    ' on every pass through step one.
                    _forms(_index).Close()
                    _forms(_index).Dispose()
                    _forms(_index) = New InterfaceLpnSettingsForm2(ctx, Uid, _LpnItemPricingId, frm.GetParameters())
                    Dim frm2 As InterfaceLpnSettingsForm2 = _forms(_index)
                    frm2.MdiParent = Me
                    ' The worker is started before the form is shown.
                    frm2.StartWorker1()
                    frm2.Show()
                    frm2.BringToFront()
                Case 1

                    Dim frm As InterfaceLpnSettingsForm2 = _forms(_index)

                    Dim frm3 As InterfaceLpnSettingsForm3 = _forms(_index + 1)
                    frm3.MdiParent = Me
                    Try
                        frm3.Initialize(ctx, Uid)
                    Catch ex As Exception
                        MessageBox.Show(Util.GetResxMessage("TmtInterfaceProcessErrorAlert") & ex.Message,
                        Util.GetResxMessage("TmtInterfaceNotValidAlert"), MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
                        Exit Sub
                    End Try

                    frm3.Show()
                    frm3.BringToFront()

                    ' The index advances only after Initialize succeeds; on an exception the user
                    ' sees the message and stays on step two.
                    _index += 1
                Case 2
                    Dim frm3 As InterfaceLpnSettingsForm3 = _forms(_index)

                    Dim frm4 As InterfaceLpnSettingsForm4 = _forms(_index + 1)
                    frm4.MdiParent = Me
                    Try
                        frm4.Initialize(ctx, Uid,
                                        _LpnItemPricingId,
                                        CountRegister)
                    Catch ex As Exception
                        MessageBox.Show(Util.GetResxMessage("TmtInterfaceProcessErrorAlert") & ex.Message,
                        Util.GetResxMessage("TmtInterfaceNotValidAlert"), MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
                        Exit Sub
                    End Try

                    frm4.Show()
                    frm4.BringToFront()
                    ' Step four is final: Back is hidden and Next becomes the close button.
                    BtnBack.Visible = False
                    BtnNext.Text = Util.GetResxMessage("AppCloseBtn")
                    _index += 1
                Case 3

                    ' Setting DialogResult before Close lets a caller using ShowDialog see OK.
                    Me.DialogResult = DialogResult.OK
                    Me.Close()
                Case Else
                    Exit Sub
            End Select
            ' The step label is refreshed only for cases that fall through the Select, not after
            ' an Exit Sub.
            Me.LblStep.Text = (Me._index + 1).ToString & Util.GetResxMessage("VinLpnRelocateInterfaceOfLbl") & Me._forms.Count
        Catch ex As Exception
            MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
        End Try
    End Sub

    Private Sub InterfaceLpnSettingsMDI_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Four children are always added, so _forms.Count, and the step label's total, is 4.
        _forms.Add(New InterfaceLpnSettingsForm1())
        _forms.Add(New InterfaceLpnSettingsForm2(ctx, String.Empty, 0, Nothing))
        _forms.Add(New InterfaceLpnSettingsForm3(ctx))
        _forms.Add(New InterfaceLpnSettingsForm4(ctx))

        Dim frm As InterfaceLpnSettingsForm1 = _forms(_index)
        frm.Initialize(ctx, Parameters)
        frm.MdiParent = Me
        frm.Show()

        BtnBack.Enabled = False
        LblStep.Text = (Me._index + 1).ToString & Util.GetResxMessage("VinLpnRelocateInterfaceOfLbl") & Me._forms.Count
    End Sub

    Private Sub SetResources()
        Me.Text = Util.GetResxMessage("VinLpnSettingsInterfaceNameFrm")
        Me.LblTitle.Text = Util.GetResxMessage("VinLpnSettingsInterfaceNameFrm")
        Me.BtnBack.Text = Util.GetResxMessage("VinLpnRelocateInterfaceBackBtn")
        Me.BtnNext.Text = Util.GetResxMessage("VinLpnRelocateInterfaceNextBtn")
        Me.LblDescription.Text = Util.GetResxMessage("VinLpnSettingsInterfaceDescriptionLbl")
        Me.LblPathMenu.Text = Util.GetResxMessage("VinLpnSettingsInterfacePathMenuLbl")
    End Sub
End Class
