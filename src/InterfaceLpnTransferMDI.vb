' Runs a four-step wizard inside an MDI container. Load builds one child form per step, and the
' Back and Next handlers move _index through _forms, showing the matching child and refreshing the
' step label. Each Next transition initializes the following step's form with the security context
' and the public Uid, and the last step also with CountRegister, before showing it. The second
' step's form is rebuilt from the first step's parameters each time Next leaves step one, and Next
' on the last step closes the container with DialogResult OK.
Imports SWSecure
Imports SWSecure.SecurityContext
Imports PRIVEREL.Util

Public Class InterfaceLpnTransferMDI
    Private ctx As SecurityContext
    ''' <summary>
    ''' _forms holds the step children in order, and _index is the zero-based position of the shown
    ''' step, from 0 to 3 once Load has run.
    ''' </summary>
    Private _forms As New List(Of Form)
    Private _index As Integer = 0
    ''' <summary>
    ''' Passed to the first step's Initialize; this class never adds entries, so it starts empty.
    ''' </summary>
    Private Parameters As New Hashtable
    ''' <summary>
    ''' Both are read when later steps are built or initialized but are never assigned in this
    ''' class, so callers set them before the user advances.
    ''' </summary>
    Public Uid, CountRegister As String
    Sub New(ByRef _ctx As SecurityContext)

        ' Llamada necesaria para el diseñador.
        InitializeComponent()
        ctx = _ctx
        ' Runs after InitializeComponent because it writes to controls that the designer code
        ' creates.
        SetResources()
        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().

    End Sub

    Private Sub BtnBack_Click(sender As Object, e As EventArgs) Handles BtnBack.Click
        ' Switches on the target step. Returning to step one disables Back, and a target of -1
        ' (already on step one) returns without moving. The current child is not closed; the
        ' earlier one is brought to the front, so the data entered in it is kept.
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
        _forms(_index).MdiParent = Me
        _forms(_index).Show()
        _forms(_index).BringToFront()
        ' For example, going back from the third step leaves _index at 1, so the label shows "2",
        ' the localized separator, then 4.
        LblStep.Text = (_index + 1).ToString + Util.GetResxMessage("VinLpnTransferInterfaceOfLbl") & _forms.Count
    End Sub

    Private Sub BtnNext_Click(sender As Object, e As EventArgs) Handles BtnNext.Click
        Try
            Select Case _index
                Case 0

                    Dim form1 As InterfaceLpnTransferForm1 = _forms(_index)
                    ' If validation fails the wizard stays on step one and nothing is rebuilt.
                    If form1.ValidateConstrains = False Then Exit Sub
                    BtnBack.Enabled = True
                    BtnNext.Text = Util.GetResxMessage("VinLpnTransferInterfaceNextBtn")
                    _index += 1
                    ' The placeholder, or a second form built earlier, is closed, disposed and
                    ' replaced by one built from step one's current parameters, so edits made
                    ' after going back take effect.
                    _forms(_index).Close()
                    _forms(_index).Dispose()
                    _forms(_index) = New InterfaceLpnTransferForm2(ctx, Uid, form1.GetParameters())
                    Dim form2 As InterfaceLpnTransferForm2 = _forms(_index)
                    form2.MdiParent = Me
                    form2.StartWorker1()
                    form2.Show()
                    form2.BringToFront()

                Case 1
                    Dim form1 As InterfaceLpnTransferForm2 = _forms(_index)

                    Dim form2 As InterfaceLpnTransferForm3 = _forms(_index + 1)
                    form2.MdiParent = Me
                    ' A failed Initialize shows the error and returns before _index moves, so the
                    ' user stays on the current step and can press Next again.
                    Try
                        form2.Initialize(ctx, Uid)
                    Catch ex As Exception
                        MessageBox.Show(Util.GetResxMessage("TmtInterfaceProcessErrorAlert") + ex.Message, Util.GetResxMessage("TmtInterfaceNotValidAlert"), MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
                        Exit Sub
                    End Try
                    form2.Show()
                    form2.BringToFront()

                    _index += 1
                Case 2
                    Dim form2 As InterfaceLpnTransferForm3 = _forms(_index)
                    Dim form3 As InterfaceLpnTransferForm4 = _forms(_index + 1)
                    form3.MdiParent = Me
                    Try
                        form3.Initialize(ctx, Uid, CountRegister)
                    Catch ex As Exception
                        MessageBox.Show(Util.GetResxMessage("TmtInterfaceProcessErrorAlert") + ex.Message, Util.GetResxMessage("TmtInterfaceNotValidAlert"), MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
                        Exit Sub
                    End Try
                    form3.Show()
                    form3.BringToFront()
                    ' On the final step Back is hidden and Next becomes the close button handled
                    ' by Case 3.
                    BtnBack.Visible = False
                    BtnNext.Text = Util.GetResxMessage("AppCloseBtn")


                    _index += 1

                Case 3
                    ' Setting DialogResult lets a caller that opened the wizard with ShowDialog
                    ' see that it finished.
                    DialogResult = DialogResult.OK
                    Close()
                Case Else
                    Exit Sub
            End Select
            LblStep.Text = (_index + 1).ToString + Util.GetResxMessage("VinLpnTransferInterfaceOfLbl") & _forms.Count
        Catch ex As Exception
            ' Reports errors not caught by the inner Try blocks, such as those from validation or
            ' from building the second form.
            MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
        End Try

    End Sub

    Private Sub InterfaceLpnTransferMDI_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        _forms.Add(New InterfaceLpnTransferForm1())
        ' This instance has an empty Uid and no parameters and only holds the slot until Next
        ' leaves step one.
        _forms.Add(New InterfaceLpnTransferForm2(ctx, String.Empty, Nothing))
        _forms.Add(New InterfaceLpnTransferForm3(ctx))
        _forms.Add(New InterfaceLpnTransferForm4(ctx))
        Dim firstForm As InterfaceLpnTransferForm1 = _forms(_index)
        firstForm.Initialize(ctx, Parameters)
        firstForm.MdiParent = Me
        firstForm.Show()
        BtnBack.Enabled = False
        LblStep.Text = (_index + 1).ToString + Util.GetResxMessage("VinLpnTransferInterfaceOfLbl") & _forms.Count
    End Sub
    Private Sub SetResources()
        Me.Text = Util.GetResxMessage("VinLpnTransferInterfaceNameFrm")
        LblTitle.Text = Util.GetResxMessage("VinLpnTransferInterfaceNameFrm")
        BtnBack.Text = Util.GetResxMessage("VinLpnTransferInterfaceBackBtn")
        BtnNext.Text = Util.GetResxMessage("VinLpnTransferInterfaceNextBtn")
        LblDescription.Text = Util.GetResxMessage("VinLpnTransferInterfaceDescriptionLbl")
        LblPathMenu.Text = Util.GetResxMessage("VinLpnTransferInterfacePathMenuLbl")
    End Sub


End Class
