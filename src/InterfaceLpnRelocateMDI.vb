''' <summary>
''' Runs a four-step wizard as an MDI parent whose child forms sit in a list, with an index marking
''' the visible step. The Load handler builds all four children, so it must run before either button
''' is used. Next validates step one, rebuilds step two from step one's parameters, and initializes
''' steps three and four with the security context and Uid before showing them. Back lowers the
''' index and re-shows the earlier child. Both handlers refresh the "n of count" label.
''' </summary>
Public Class InterfaceLpnRelocateMDI
    'Variables formularios.
    Private ctx As SWSecure.SecurityContext
    ''' <summary>
    ''' The order matters: positions 0 to 3 are cast to form types 1 to 4 in the Next handler.
    ''' </summary>
    Private _forms As New List(Of Form)
    Private _index As Integer = 0
    ''' <summary>
    ''' Handed to step one's Initialize during Load.
    ''' </summary>
    Private Parameters As New Hashtable

    'Variables Interface
    Public Uid As String
    ''' <summary>
    ''' Passed to step four's Initialize when moving from step three.
    ''' </summary>
    Public CountRegister As String

    ''' <summary>
    ''' SetResources runs after InitializeComponent because it writes to controls that method
    ''' creates.
    ''' </summary>
    Public Sub New(ByRef _ctx As SWSecure.SecurityContext)
        InitializeComponent()
        ctx = _ctx
        SetResources()  'Asignación de recursos.
    End Sub

    Private Sub BtnBack_Click(sender As Object, e As EventArgs) Handles BtnBack.Click
        ' Chooses on the target index. With _index = 2 the target is 1 and Back stays enabled.
        ' With _index = 1 the target is 0 and Back is disabled. At _index = 0 the target is -1, so
        ' Case Else leaves without changing anything.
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
        ' The earlier child was never closed, so it is re-parented, shown and brought in front of
        ' the later one.
        _forms(_index).MdiParent = Me
        _forms(_index).Show()
        _forms(_index).BringToFront()
        LblStep.Text = (_index + 1).ToString + Util.GetResxMessage("VinLpnRelocateInterfaceOfLbl") & _forms.Count
    End Sub

    Private Sub BtnNext_Click(sender As Object, e As EventArgs) Handles BtnNext.Click
        Try
            Select Case _index
                Case 0
                    'Validacion de formulario.
                    Dim frm = DirectCast(_forms(_index), InterfaceLpnRelocateForm1)

                    ' If validation fails, the index and buttons stay as they were and the user
                    ' remains on step one.
                    If frm.ValidateConstrains() = False Then
                        Exit Sub
                    Else
                        BtnBack.Enabled = True
                        BtnNext.Text = Util.GetResxMessage("VinLpnRelocateInterfaceNextBtn")

                        _index += 1
                        'Segunda ventana.
                        _forms(_index).Close()
                        _forms(_index).Dispose()
                        _forms(_index) = New InterfaceLpnRelocateForm2(ctx, Uid, frm.GetParameters)        'Creación de formulario 2.
                        Dim frm2 = DirectCast(_forms(_index), InterfaceLpnRelocateForm2)
                        frm2.MdiParent = Me
                        ' The worker is started before the form is shown.
                        frm2.StartWorker1()
                        frm2.Show()
                        frm2.BringToFront()
                    End If
                Case 1
                    'Tercera ventana.
                    Dim frm1 = DirectCast(_forms(_index), InterfaceLpnRelocateForm2)
                    Dim frm2 = DirectCast(_forms(_index + 1), InterfaceLpnRelocateForm3)
                    frm2.MdiParent = Me
                    Try
                        ' If initialization throws, the error is shown and Exit Sub skips the
                        ' index increment and the label update, so the wizard stays on step two.
                        frm2.Initialize(ctx, Uid)
                    Catch ex As Exception
                        MessageBox.Show(Util.GetResxMessage("TmtInterfaceProcessErrorAlert") + ex.Message, Util.GetResxMessage("TmtInterfaceNotValidAlert"), MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
                        Exit Sub
                    End Try
                    frm2.Show()
                    frm2.BringToFront()
                    _index += 1
                Case 2
                    'Cuarta ventana.
                    Dim frm2 = DirectCast(_forms(_index), InterfaceLpnRelocateForm3)      'Control de ventanas interface segundo bloque.
                    Dim frm3 = DirectCast(_forms(_index + 1), InterfaceLpnRelocateForm4)
                    frm3.MdiParent = Me
                    Try
                        'Proceso del interface 2BFinal
                        frm3.Initialize(ctx, Uid, CountRegister)
                    Catch ex As Exception
                        MessageBox.Show(Util.GetResxMessage("TmtInterfaceProcessErrorAlert") + ex.Message, Util.GetResxMessage("TmtInterfaceNotValidAlert"), MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
                        Exit Sub
                    End Try
                    frm3.Show()
                    frm3.BringToFront()
                    ' Past this point the user cannot go back. Next becomes a close button that
                    ' Case 3 handles.
                    BtnBack.Visible = False     'Ocultar el boton de regresar.
                    BtnNext.Text = Util.GetResxMessage("AppCloseBtn")
                    _index += 1
                Case 3
                    ' Returning OK tells the caller the wizard finished. The label update below
                    ' still runs on the closing form.
                    Me.DialogResult = Windows.Forms.DialogResult.OK
                    Me.Close()
                Case Else
                    Exit Sub
            End Select
            LblStep.Text = (_index + 1).ToString + Util.GetResxMessage("VinLpnRelocateInterfaceOfLbl") & _forms.Count
        Catch ex As Exception
            ' Catches failures not handled above, such as a failed cast or the step-two
            ' constructor, and shows them without a caption.
            MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
        End Try
    End Sub

    Private Sub InterfaceLpnRelocateMDI_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'Creación de formularios.
        _forms.Add(New InterfaceLpnRelocateForm1)                    'Formulario 1 de interface.
        ' Placeholder built with an empty Uid and no parameters. The Next handler replaces it once
        ' step one validates.
        _forms.Add(New InterfaceLpnRelocateForm2(ctx, String.Empty, Nothing))
        _forms.Add(New InterfaceLpnRelocateForm3(ctx))
        _forms.Add(New InterfaceLpnRelocateForm4(ctx))

        'Inicializar y configurar formularios.
        Dim frm = DirectCast(_forms(_index), InterfaceLpnRelocateForm1)
        frm.Initialize(ctx, Parameters)
        frm.MdiParent = Me
        frm.Show()

        'Deshabilitar botones.
        BtnBack.Enabled = False
        LblStep.Text = (_index + 1).ToString + Util.GetResxMessage("VinLpnRelocateInterfaceOfLbl") & _forms.Count
    End Sub

    '-------------------------------------------------------------------------------------
    '     Rutinas para aplicar los recursos de la aplicación.
    '-------------------------------------------------------------------------------------
    Private Sub SetResources()
        Me.Text = Util.GetResxMessage("VinLpnRelocateInterfaceNameFrm")
        LblTitle.Text = Util.GetResxMessage("VinLpnRelocateInterfaceNameFrm")
        BtnBack.Text = Util.GetResxMessage("VinLpnRelocateInterfaceBackBtn")
        BtnNext.Text = Util.GetResxMessage("VinLpnRelocateInterfaceNextBtn")
        LblDescription.Text = Util.GetResxMessage("VinLpnRelocateInterfaceDescriptionLbl")
        LblPathMenu.Text = Util.GetResxMessage("VinLpnRelocateInterfacePathMenuLbl")
    End Sub

End Class
