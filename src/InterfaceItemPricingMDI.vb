''' <summary>
''' Runs a four-step import wizard for one pricing document inside an MDI parent. Load builds one
''' child form per step into _forms, and Next and Back move _index through that list, showing the
''' current child and refreshing the step label. Step 1 validates and supplies parameters. Step 2 is
''' rebuilt from those parameters and starts its background read, which supplies Uid and
''' CountRegister. Steps 3 and 4 are then initialized with those values, step 4 also with the
''' pricing id, and once step 4 is showing, Next closes the wizard with DialogResult.OK.
''' </summary>
Public Class InterfaceItemPricingMDI

    ''' <summary>
    ''' Security context taken by reference in the constructor and handed to every step form.
    ''' </summary>
    Dim ctx As SWSecure.SecurityContext
    ''' <summary>
    ''' Holds four forms once Load has run. Slot 1 is swapped for a new instance in BtnNext_Click;
    ''' the other slots keep the instances made in Load.
    ''' </summary>
    Private _forms As New List(Of Form)
    ''' <summary>
    ''' Zero-based current step; the step label shows _index + 1, so step index 2 reads as "3 ...
    ''' 4".
    ''' </summary>
    Private _index As Integer = 0
    ''' <summary>
    ''' Empty table handed to step 1's Initialize; this class never reads or writes it.
    ''' </summary>
    Private Parameters As Hashtable = New Hashtable()
    ''' <summary>
    ''' Written by step 2 when it has read the sheet; read by steps 3 and 4.
    ''' </summary>
    Public Uid As String
    ''' <summary>
    ''' Row count as text, passed unchanged to step 4's Initialize.
    ''' </summary>
    Public CountRegister As String
    ''' <summary>
    ''' The pricing document (ITPR_ID) the imported lines belong to.
    ''' </summary>
    Private _ItemPricingId As Long = 0

    ''' <summary>
    ''' The id is stored before SetResources, and lblItemPricingId gets it through an implicit
    ''' Long-to-String conversion.
    ''' </summary>
    Public Sub New(ByRef _ctx As SWSecure.SecurityContext, ItemPricingId As Long)
        InitializeComponent()
        ctx = _ctx
        _ItemPricingId = ItemPricingId
        Me.lblItemPricingId.Text = _ItemPricingId
        SetResources()
    End Sub

    Private Sub BtnBack_Click(sender As Object, e As EventArgs) Handles BtnBack.Click
        ' The step being returned to decides the Back state. At step 1, _index - 1 is -1, which
        ' falls to Case Else and leaves _index unchanged.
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
        ' The earlier child is not closed here; the returned-to form is shown again and brought in
        ' front of the later one. Example: from step 3 (_index 2), the target is 1, Back stays
        ' enabled, and the label becomes "2 ... 4".
        _forms(_index).MdiParent = Me
        _forms(_index).Show()
        _forms(_index).BringToFront()
        LblStep.Text = (Me._index + 1).ToString & Util.GetResxMessage("VinLpnRelocateInterfaceOfLbl") & Me._forms.Count
    End Sub

    Private Sub BtnNext_Click(sender As Object, e As EventArgs) Handles BtnNext.Click
        Try
            Select Case _index
                Case 0
                    Dim frm As InterfaceItemPricingForm1 = _forms(_index)
                    ' A failed validation leaves _index, the buttons and the forms untouched.
                    If Not frm.ValidateConstrains() Then Exit Sub
                    BtnBack.Enabled = True
                    BtnNext.Text = Util.GetResxMessage("VinLpnRelocateInterfaceNextBtn")
                    _index += 1

                    ' The placeholder from Load is replaced here, so step 2 always gets Uid, the
                    ' pricing id and the parameters gathered by step 1.
                    _forms(_index).Close()
                    _forms(_index).Dispose()
                    _forms(_index) = New InterfaceItemPricingForm2(ctx, Uid, _ItemPricingId, frm.GetParameters())
                    Dim frm2 As InterfaceItemPricingForm2 = _forms(_index)
                    frm2.MdiParent = Me
                    ' MdiParent is assigned before the background read starts, so the step has its
                    ' parent when it begins.
                    frm2.StartWorker1()
                    frm2.Show()
                    frm2.BringToFront()
                Case 1
                    ' Step 3 lives at _index + 1. _index only advances after Initialize succeeds,
                    ' so a failure keeps the wizard on step 2 and a later Next tries again.
                    Dim frm3 As InterfaceItemPricingForm3 = _forms(_index + 1)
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
                    _index += 1
                Case 2
                    Dim frm4 As InterfaceItemPricingForm4 = _forms(_index + 1)
                    frm4.MdiParent = Me
                    Try
                        ' Step 4 is the only step that receives the pricing id and CountRegister.
                        frm4.Initialize(ctx, Uid, _ItemPricingId, CountRegister)
                    Catch ex As Exception
                        MessageBox.Show(Util.GetResxMessage("TmtInterfaceProcessErrorAlert") & ex.Message,
                        Util.GetResxMessage("TmtInterfaceNotValidAlert"), MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
                        Exit Sub
                    End Try

                    frm4.Show()
                    frm4.BringToFront()
                    ' Back is hidden on the last step, so the wizard cannot return once step 4 has
                    ' been initialized.
                    BtnBack.Visible = False
                    BtnNext.Text = Util.GetResxMessage("AppCloseBtn")
                    _index += 1
                Case 3
                    ' Reached only after step 4 has been initialized, because only Case 2 moves
                    ' _index to 3.
                    Me.DialogResult = DialogResult.OK
                    Me.Close()
                Case Else
                    Exit Sub
            End Select
            ' The Exit Sub paths skip this line, so the label keeps showing the step the wizard is
            ' still on.
            Me.LblStep.Text = (Me._index + 1).ToString & Util.GetResxMessage("VinLpnRelocateInterfaceOfLbl") & Me._forms.Count
        Catch ex As Exception
            ' Any other failure, such as a step constructor or Show throwing, is reported here
            ' with an empty title.
            MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
        End Try
    End Sub

    Private Sub InterfaceItemPricingMDI_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The order of these adds fixes which form each step index refers to.
        _forms.Add(New InterfaceItemPricingForm1())
        ' A placeholder with an empty Uid, id 0 and no parameters. Case 0 of BtnNext_Click closes
        ' and disposes it before it is ever shown.
        _forms.Add(New InterfaceItemPricingForm2(ctx, String.Empty, 0, Nothing))
        _forms.Add(New InterfaceItemPricingForm3(ctx))
        _forms.Add(New InterfaceItemPricingForm4(ctx))

        Dim frm As InterfaceItemPricingForm1 = _forms(_index)
        ' Initialize runs before the form is parented and shown.
        frm.Initialize(ctx, Parameters)
        frm.MdiParent = Me
        frm.Show()

        ' Back stays disabled on step 1 until Case 0 of BtnNext_Click enables it.
        BtnBack.Enabled = False
        LblStep.Text = (Me._index + 1).ToString & Util.GetResxMessage("VinLpnRelocateInterfaceOfLbl") & Me._forms.Count
    End Sub

    ''' <summary>
    ''' Called from the constructor. BtnNext's text set here is later replaced by the close text
    ''' when step 4 is reached.
    ''' </summary>
    Private Sub SetResources()
        Me.Text = Util.GetResxMessage("VinItemPricingInterfaceNameFrm")
        Me.LblTitle.Text = Util.GetResxMessage("VinItemPricingInterfaceNameFrm")
        Me.BtnBack.Text = Util.GetResxMessage("VinLpnRelocateInterfaceBackBtn")
        Me.BtnNext.Text = Util.GetResxMessage("VinLpnRelocateInterfaceNextBtn")
        Me.LblDescription.Text = Util.GetResxMessage("VinItemPricingInterfaceDescriptionLbl")
        Me.LblPathMenu.Text = Util.GetResxMessage("VinItemPricingInterfacePathMenuLbl")
    End Sub
End Class
