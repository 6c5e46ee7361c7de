Imports SWSecure

''' <summary>
''' Four-step wizard for importing replenish labels. Step 1 supplies parameters, step 2 is rebuilt
''' from them and reads the sheet, and step 3 and step 4 are initialized with the Uid and
''' CountRegister that step 2 publishes. Next and Back move _index through _forms.
''' </summary>
Public Class InterfaceReplenishLabelsMDI
    ''' <summary>
    ''' Taken by reference in the constructor and passed to every step form.
    ''' </summary>
    Private ctx As SecurityContext
    ''' <summary>
    ''' The order of this list is the step order; BtnNext_Click casts each slot to a specific form
    ''' type, so reordering the list breaks those casts.
    ''' </summary>
    Private _forms As New List(Of Form)
    ''' <summary>
    ''' Zero-based current step; the step label shows _index + 1.
    ''' </summary>
    Private _index As Integer = 0
    ''' <summary>
    ''' Empty table handed to step 1's Initialize; this class never fills it.
    ''' </summary>
    Private Parameters As New Hashtable
    ''' <summary>
    ''' Written by step 2 when it has read the sheet; read by steps 3 and 4.
    ''' </summary>
    Public Uid, CountRegister As String

    ''' <summary>
    ''' Only stores the context and sets the texts; the step forms are built in Load.
    ''' </summary>
    Sub New(ByRef _ctx As SecurityContext)
        InitializeComponent()
        ctx = _ctx
        SetResources()
    End Sub

    Private Sub BtnBack_Click(sender As Object, e As EventArgs) Handles BtnBack.Click
        ' Switches on the target step. From the first step the target is -1, which falls to Case
        ' Else and leaves the wizard unchanged.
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
        ' The later step is left open behind the returned-to form. Example: from step 3 (_index
        ' 2), the target is 1, _index becomes 1, and the label reads "2 ... 4".
        _forms(_index).MdiParent = Me
        _forms(_index).Show()
        _forms(_index).BringToFront()
        LblStep.Text = (_index + 1).ToString + Util.GetResxMessage("VinLpnRelocateInterfaceOfLbl") & _forms.Count
    End Sub

    Private Sub BtnNext_Click(sender As Object, e As EventArgs) Handles BtnNext.Click
        Try
            Select Case _index
                Case 0
                    Dim form1 As InterfaceReplenishLabelsForm1 = _forms(_index)
                    ' A failed validation leaves the wizard on step 1 with nothing changed.
                    If form1.ValidateConstrains = False Then Exit Sub
                    BtnBack.Enabled = True
                    BtnNext.Text = Util.GetResxMessage("VinLpnRelocateInterfaceNextBtn")
                    _index += 1
                    ' Replaces the placeholder made in Load with a form built from step 1's
                    ' parameters.
                    _forms(_index).Close()
                    _forms(_index).Dispose()
                    ' This step 2 takes no setting or pricing id, only the context, Uid and step
                    ' 1's parameters.
                    _forms(_index) = New InterfaceReplenishLabelsForm2(ctx, Uid, form1.GetParameters())
                    Dim form2 As InterfaceReplenishLabelsForm2 = _forms(_index)
                    form2.MdiParent = Me
                    ' MdiParent is assigned first because the step's StartWorker1 reads its parent
                    ' form.
                    form2.StartWorker1()
                    form2.Show()
                    form2.BringToFront()

                Case 1
                    ' Step 3 sits at _index + 1. _index advances only after Initialize succeeds,
                    ' so a failure leaves the wizard on step 2.
                    Dim form3 As InterfaceReplenishLabelsForm3 = _forms(_index + 1)
                    form3.MdiParent = Me
                    Try
                        form3.Initialize(ctx, Uid)
                    Catch ex As Exception
                        MessageBox.Show(Util.GetResxMessage("TmtInterfaceProcessErrorAlert") + ex.Message, Util.GetResxMessage("TmtInterfaceNotValidAlert"), MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
                        Exit Sub
                    End Try
                    form3.Show()
                    form3.BringToFront()
                    _index += 1

                Case 2
                    Dim form4 As InterfaceReplenishLabelsForm4 = _forms(_index + 1)
                    form4.MdiParent = Me
                    Try
                        ' Step 4 starts its import inside Initialize, so step 4 must already be
                        ' parented here.
                        form4.Initialize(ctx, Uid, CountRegister)
                    Catch ex As Exception
                        MessageBox.Show(Util.GetResxMessage("TmtInterfaceProcessErrorAlert") + ex.Message, Util.GetResxMessage("TmtInterfaceNotValidAlert"), MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
                        Exit Sub
                    End Try
                    form4.Show()
                    form4.BringToFront()
                    ' Hidden rather than disabled; BtnBack_Click only makes it visible again from
                    ' a target of step 2.
                    BtnBack.Visible = False
                    BtnNext.Text = Util.GetResxMessage("AppCloseBtn")
                    _index += 1

                ' On the last step Next reads as Close and ends the wizard with OK.
                Case 3
                    DialogResult = DialogResult.OK
                    Close()
                Case Else
                    Exit Sub
            End Select
            ' The Exit Sub paths skip this update, so the label keeps showing the step still in
            ' view.
            LblStep.Text = (_index + 1).ToString + Util.GetResxMessage("VinLpnRelocateInterfaceOfLbl") & _forms.Count
        Catch ex As Exception
            ' Other failures, such as a step constructor throwing, are shown here with an empty
            ' title.
            MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
        End Try
    End Sub

    Private Sub InterfaceReplenishLabelsMDI_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        _forms.Add(New InterfaceReplenishLabelsForm1())
        ' Holds slot 1 until BtnNext_Click replaces it; it is never shown.
        _forms.Add(New InterfaceReplenishLabelsForm2(ctx, String.Empty, Nothing))
        ' Steps 3 and 4 keep these instances for the whole wizard; only their Initialize calls
        ' happen later.
        _forms.Add(New InterfaceReplenishLabelsForm3(ctx))
        _forms.Add(New InterfaceReplenishLabelsForm4(ctx))
        Dim firstForm As InterfaceReplenishLabelsForm1 = _forms(_index)
        ' Step 1 is initialized, parented and shown here; the other steps wait for Next.
        firstForm.Initialize(ctx, Parameters)
        firstForm.MdiParent = Me
        firstForm.Show()
        BtnBack.Enabled = False
        LblStep.Text = (_index + 1).ToString + Util.GetResxMessage("VinLpnRelocateInterfaceOfLbl") & _forms.Count
    End Sub

    ''' <summary>
    ''' Called from the constructor. BtnNext's text set here changes again when Next is pressed on
    ''' step 1 and on step 3.
    ''' </summary>
    Private Sub SetResources()
        Me.Text = Util.GetResxMessage("VinReplenishLabelsInterfaceNameFrm")
        LblTitle.Text = Util.GetResxMessage("VinReplenishLabelsInterfaceNameFrm")
        BtnBack.Text = Util.GetResxMessage("VinLpnRelocateInterfaceBackBtn")
        BtnNext.Text = Util.GetResxMessage("VinLpnRelocateInterfaceNextBtn")
        LblDescription.Text = Util.GetResxMessage("VinReplenishLabelsInterfaceDescriptionLbl")
        LblPathMenu.Text = Util.GetResxMessage("VinReplenishLabelsInterfacePathMenuLbl")
    End Sub

End Class
