''' <summary>
''' Creates an inventory (Agregar of the inventories list) or edits the one of the grid row
''' (Editar). The list reloads itself when this window closes, so a saved inventory closes it.
''' </summary>
Public Class CreateEditInventoriesForm
    ''' <summary>
    ''' Supplies the owner and depot stamped on the inventory and the user name passed with every
    ''' insert or update.
    ''' </summary>
    Private ctx As SWSecure.SecurityContext
    Dim service As IServiceMain
    ''' <summary>
    ''' CREATE or EDIT. It picks the window title, how Load fills the fields, and whether saving
    ''' inserts or updates.
    ''' </summary>
    Dim action As Util.ActionForm
    ''' <summary>
    ''' Load builds this with the owner and depot of ctx and, in edit mode, the row's values.
    ''' BtnSave copies the validated fields into it before the insert or update.
    ''' </summary>
    Dim o As VIN_INVENTORIES_VO1
    Dim _Row As DataRow = Nothing

    ''' <summary>
    ''' Row is the inventories grid row and is required when action is EDIT.
    ''' </summary>
    Public Sub New(ByRef ctx As SWSecure.SecurityContext, action As Util.ActionForm,
                   Optional Row As DataRow = Nothing)
        InitializeComponent()
        Me.service = New ServiceMain()
        Me.ctx = ctx
        Me.action = action
        _Row = Row
        SetResources()
    End Sub

    Private Sub CreateEditInventoriesForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' The state is shown but never typed: "PE" for a new inventory, the row's state when
            ' editing.
            TxtState.ReadOnly = True

            ' The type list comes first so that edit mode can select the inventory's type in it.
            CmbType.DataSource = service.TmtInventoryGetType()
            ' With these members, SelectedValue is the IVTP_ID of the chosen type. Validation
            ' checks it and the save converts it with CLng.
            CmbType.DisplayMember = "IVTP_DESCRIPTION"
            CmbType.ValueMember = "IVTP_ID"

            o = New VIN_INVENTORIES_VO1
            o.INVT_OWNER_ID = ctx.Owner.OWN_ID
            o.INVT_DEPOT_ID = ctx.Depot.DPT_ID
            If action = Util.ActionForm.CREATE Then
                TxtState.Text = "PE"
                TxtDateStart.Text = Format(Date.Today, "dd/MM/yyyy")
            Else
                ' Values of the grid row; a column with no value holds DBNull.
                o.INVT_ID = _Row.Item("INVT_ID")
                o.INVT_NAME = _Row.Item("INVT_NAME").ToString
                o.INVT_NOTES = _Row.Item("INVT_NOTES").ToString
                ' Trimmed so the "CO" comparison below still matches a value padded with spaces.
                o.INVT_STATE = _Row.Item("INVT_STATE").ToString.Trim
                o.INVT_COUNTS = _Row.Item("INVT_COUNTS")
                If Not IsDBNull(_Row.Item("INVT_DATE_START")) Then o.INVT_DATE_START = _Row.Item("INVT_DATE_START")

                TxtCode.Text = o.INVT_ID
                TxtName.Text = o.INVT_NAME
                TxtNote.Text = o.INVT_NOTES
                TxtState.Text = o.INVT_STATE
                ' Clamped into the spinner's range because setting a NumericUpDown's Value outside
                ' Minimum..Maximum throws. For example, with Maximum 10 a stored count of 12 shows
                ' as 10.
                TxtCounts.Value = Math.Max(TxtCounts.Minimum, Math.Min(TxtCounts.Maximum, o.INVT_COUNTS))
                If o.INVT_DATE_START.HasValue Then TxtDateStart.Text = Format(o.INVT_DATE_START.Value, "dd/MM/yyyy")
                ' CLng converts the row value before it is looked up among the IVTP_ID values of
                ' the list.
                If Not IsDBNull(_Row.Item("INVT_INVENTORYTYPE_ID")) Then CmbType.SelectedValue = CLng(_Row.Item("INVT_INVENTORYTYPE_ID"))

                ' The type is fixed once the inventory exists (the update does not take it), and a
                ' closed inventory ("CO") is not changed any more.
                CmbType.Enabled = False
                If o.INVT_STATE = "CO" Then
                    TxtName.Enabled = False
                    TxtNote.Enabled = False
                    TxtCounts.Enabled = False
                    TxtDateStart.Enabled = False
                    BtnSave.Enabled = False
                End If
            End If
        Catch Ex As Exception
            ' A failure here leaves the window open with whatever was filled before the error.
            CCLUtilidades.ShowError(Ex)
        End Try
    End Sub

    ''' <summary>
    ''' Runs from the constructor after InitializeComponent, so every label and button already
    ''' exists.
    ''' </summary>
    Private Sub SetResources()
        If action = Util.ActionForm.CREATE Then
            Me.Text = Util.GetResxMessage("TmtInventoriesNameCreateFrm")
            LblTitle.Text = Util.GetResxMessage("TmtInventoriesNameCreateFrm")
        Else
            Me.Text = Util.GetResxMessage("TmtInventoriesNameUpdateFrm")
            LblTitle.Text = Util.GetResxMessage("TmtInventoriesNameUpdateFrm")
        End If
        BtnSave.Text = Util.GetResxMessage("AppSaveBtn")
        BtnClose.Text = Util.GetResxMessage("AppCloseBtn")

        GrpInventory.Text = Util.GetResxMessage("AppInfoGeneral")
        LblCode.Text = Util.GetResxMessage("AppCodeLbl")
        LblType.Text = Util.GetResxMessage("AppInventoryTypeLbl")
        LblName.Text = Util.GetResxMessage("AppNameLbl")
        LblCounts.Text = Util.GetResxMessage("AppCountLbl")
        LblDateStart.Text = Util.GetResxMessage("AppDateStartLbl")
        LblState.Text = Util.GetResxMessage("AppStateLbl")
        LblNote.Text = Util.GetResxMessage("AppNoteLbl")
    End Sub

    ''' <summary>
    ''' A name, a type and a start date that parses are required; each failure shows its message.
    ''' </summary>
    Private Function ValidateFields() As Boolean
        ' Trimmed, so a name of only spaces fails.
        If TxtName.Text.Trim = String.Empty Then
            MessageBox.Show(Util.GetResxMessage("TmtInventoriesValidateName"), Util.GetResxMessage("AppError"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End If
        If CmbType.SelectedValue Is Nothing Then
            MessageBox.Show(Util.GetResxMessage("TmtInventoriesValidateType"), Util.GetResxMessage("AppError"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End If
        ' CTypeDateString gives Nothing for text it cannot read as a date. The save repeats the
        ' same conversion, so after this check it yields a value there.
        If Util.CTypeDateString(TxtDateStart.Text) Is Nothing Then
            MessageBox.Show(Util.GetResxMessage("TmtQueryLpnItemsHistoryDateMessage"), Util.GetResxMessage("AppError"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End If
        Return True
    End Function

    Private Sub BtnSave_Click(sender As Object, e As EventArgs) Handles BtnSave.Click
        Try
            If ValidateFields() Then
                ' The form values go into the object only after every check passed, so a failed
                ' validation changes nothing.
                o.INVT_NAME = TxtName.Text.Trim
                o.INVT_NOTES = TxtNote.Text
                o.INVT_COUNTS = TxtCounts.Value
                o.INVT_DATE_START = Util.CTypeDateString(TxtDateStart.Text)
                o.INVT_INVENTORYTYPE_ID = CLng(CmbType.SelectedValue)

                If action = Util.ActionForm.CREATE Then
                    ' Answering No saves nothing and keeps the window open with its values.
                    If MessageBox.Show(Util.GetResxMessage("TmtInventoriesCreateConfirm"), Util.GetResxMessage("AppMessageConfirm"),
                                       MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.Yes Then
                        service.TmtInventoriesInsert(o, ctx.UserName)
                        MessageBox.Show(Util.GetResxMessage("TmtInventoriesCreateMessage"), Util.GetResxMessage("AppMessage"),
                                        MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
                        Me.Close()
                    End If
                Else
                    If MessageBox.Show(Util.GetResxMessage("TmtInventoriesUpdateConfirm"), Util.GetResxMessage("AppMessageConfirm"),
                                       MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.Yes Then
                        service.TmtInventoriesUpdate(o, ctx.UserName)
                        MessageBox.Show(Util.GetResxMessage("TmtInventoriesUpdateMessage"), Util.GetResxMessage("AppMessage"),
                                        MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
                        Me.Close()
                    End If
                End If
            End If
        Catch Ex As Exception
            ' A failed insert or update shows the error and leaves the window open, so the user
            ' can save again.
            CCLUtilidades.ShowError(Ex)
        End Try
    End Sub

    Private Sub BtnClose_Click(sender As Object, e As EventArgs) Handles BtnClose.Click
        Me.Close()
    End Sub

End Class
