''' <summary>
''' Edits the LPN items selected in the LPN screen. With one item: its lot, dates, weight, serial,
''' quality state and additional fields. With several: the data ticked to change, set alike on all
''' of them (the quality state of several items is changed in EditAllLpnItems).
''' </summary>
Public Class CreateEditLpnItemsForm_Mod
    Dim ctx As SWSecure.SecurityContext
    Dim service As IServiceMain
    ''' <summary>
    ''' The rows selected in the LPN screen. Load reads MAI_SKU, LPN_CODE, LPI_EACH_QTY and LPI_ID
    ''' from each, and with one item also its detail columns.
    ''' </summary>
    Dim _DatosSeleccionados As Data.DataTable = Nothing
    ''' <summary>
    ''' Distinct SKUs and LPNs of the selection. With several items their counts replace the single
    ''' code and SKU.
    ''' </summary>
    Dim listSkus As List(Of String) = New List(Of String)
    Dim listLpns As List(Of String) = New List(Of String)
    ''' <summary>
    ''' Total of LPI_EACH_QTY over the selection, shown in TxtQty.
    ''' </summary>
    Dim sumQty As Decimal = 0
    ''' <summary>
    ''' The LPI_IDs joined by commas, e.g. ids 10, 11 and 12 give "10,11,12". With one item it is a
    ''' single id, which the save turns into a number.
    ''' </summary>
    Dim sumId As String = String.Empty

    Sub New(ByRef ctx As SWSecure.SecurityContext, DatosSeleccionados As Data.DataTable)
        ' Llamada necesaria para el diseñador.
        InitializeComponent()
        Me.WindowState = FormWindowState.Maximized
        service = New ServiceMain
        Me.ctx = ctx
        _DatosSeleccionados = DatosSeleccionados
        SetResources()
    End Sub

    ''' <summary>
    ''' True when one item is edited: every datum is shown and saved as it stands.
    ''' </summary>
    Private ReadOnly Property OneItem As Boolean
        Get
            Return _DatosSeleccionados.Rows.Count = 1
        End Get
    End Property

    Private Sub CreateEditLpnItemsForm_Mod_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            For Each row As Data.DataRow In _DatosSeleccionados.Rows
                Dim sku = row("MAI_SKU").ToString
                If Not listSkus.Contains(sku) Then listSkus.Add(sku)
                Dim lpn = row("LPN_CODE").ToString
                If Not listLpns.Contains(lpn) Then listLpns.Add(lpn)
                sumQty += row("LPI_EACH_QTY")
                ' A comma goes before every id except the first.
                If Not sumId = String.Empty Then sumId &= ","
                sumId &= row("LPI_ID").ToString
            Next
            TxtQty.Text = sumQty

            ' The change boxes only matter for several items; one item is saved whole.
            For Each chk As CheckBox In New CheckBox() {ChkLot, ChkExpiryDate, ChkCreatedDate, ChkWeight, ChkSerial}
                ' One item shows no change boxes. EnableFields then turns all fields on; with
                ' several items only the ticked ones are on.
                chk.Visible = Not OneItem
            Next
            EnableFields()

            If OneItem Then
                Dim row As Data.DataRow = _DatosSeleccionados.Rows(0)
                TxtLpn.Text = row("LPN_CODE").ToString
                TxtSku.Text = row("MAI_SKU").ToString
                TxtDescription.Text = row("MAI_DESCRIPTION").ToString
                TxtLot.Text = row("LPI_LOT").ToString
                TxtSerial.Text = row("LPI_SERIAL").ToString
                TxtWeight.Text = row("LPI_WEIGHT").ToString
                ShowDate(DtpExpiryDate, row("LPI_EXPIRY_DATE"))
                ShowDate(DtpCreatedDate, row("LPI_CREATED_DATE"))

                CmbQualityState.DataSource = service.TmtInventoryGetQualityStates(ctx.Owner.OWN_ID)
                CmbQualityState.DisplayMember = "QST_NAME"
                CmbQualityState.ValueMember = "QST_ID"
                ' Converted to Decimal before it is matched among the QST_ID values of the list.
                CmbQualityState.SelectedValue = Convert.ToDecimal(row("QST_ID"))

                LoadAdditionalFields(Convert.ToInt64(row("LPI_ID")))
            Else
                ' Distinct counts, e.g. SKUs A, A, B show 2.
                LblLpn.Text = "# LPN"
                LblSku.Text = "# SKU"
                TxtLpn.Text = listLpns.Count
                TxtSku.Text = listSkus.Count
                LblDescription.Visible = False
                TxtDescription.Visible = False
                LblQualityState.Visible = False
                CmbQualityState.Visible = False
                ' Additional fields are edited only for one item, so their tab goes away for
                ' several.
                Tab.TabPages.Remove(TabFields)
            End If
        Catch ex As Exception
            CCLControls.CCLUtilidades.ShowError(ex)
        End Try
    End Sub

    Private Sub SetResources()
        ' Labels come straight from the langFile resource; Using releases the resource set once
        ' they are read.
        Using rs As Resources.ResXResourceSet = New System.Resources.ResXResourceSet(My.Resources.langFile)
            Me.Text = rs.GetString("TmtCreateEditLpnItemsTitleLbl")
            LblTitle.Text = rs.GetString("TmtCreateEditLpnItemsTitleLbl")
            TabMateriales.Text = rs.GetString("AppInfoGeneral")
            BtnClose.Text = rs.GetString("AppCloseBtn")
            BtnSave.Text = rs.GetString("AppUpdateBtn")
            LblLpn.Text = rs.GetString("TmtCreateEditLpnItemLblFrm")
            LblSku.Text = rs.GetString("TmtCreateEditLpnItemsSkuLbl")
            LblDescription.Text = rs.GetString("TmtCreateEditLpnItemsDescriptionLbl")
            LblQty.Text = rs.GetString("AppQtyLbl")
            LblLot.Text = rs.GetString("TmtCreateEditLpnItemsLoteLbl")
            LblExpiryDate.Text = rs.GetString("AppExpiryDateLbl")
            LblCreatedDate.Text = rs.GetString("AppCreateDateLbl")
            LblWeight.Text = rs.GetString("AppWeightLblLbl")
            LblSerial.Text = rs.GetString("TmtCreateEditLpnItemsSerialLbl")
            LblQualityState.Text = rs.GetString("TmtCreateEditLpnItemsQualityStateLbl")
        End Using
    End Sub

    ''' <summary>
    ''' A date box is ticked when the item has the date, and empty (unticked) when it has none.
    ''' </summary>
    Private Sub ShowDate(ByVal Dtp As DateTimePicker, ByVal Value As Object)
        If IsDBNull(Value) OrElse Value Is Nothing Then
            Dtp.Checked = False
        Else
            Dtp.Value = Convert.ToDateTime(Value)
            Dtp.Checked = True
        End If
    End Sub

    Private Function DateOf(ByVal Dtp As DateTimePicker) As Date?
        ' The time part is dropped. An unticked box yields Nothing, so the service gets no date.
        If Dtp.Checked Then Return Dtp.Value.Date
        Return Nothing
    End Function

    ''' <summary>
    ''' One row per additional field of the item: its name and the values of its list.
    ''' </summary>
    Private Sub LoadAdditionalFields(ByVal LpiId As Long)
        For Each field As VIN_LPNITEMS_FIELDS_VO1 In service.TinGetLpniItemsFields(LpiId)
            ' Each field adds a label and then its combo, so the two controls sit in adjacent
            ' cells of the table.
            Dim lbl As New Label With {.Text = field.ILS_NAME, .Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleRight}
            ' The field rides in Tag so the save can compare against the original LIF_VALUE and
            ' use LIF_ID.
            Dim cmb As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList, .Width = 220, .Tag = field}
            TlpFields.Controls.Add(lbl)
            TlpFields.Controls.Add(cmb)
            cmb.DataSource = service.TmtGetItemListValues(field.ILS_ID)
            cmb.DisplayMember = "ILV_DESCRIPTION"
            cmb.ValueMember = "ILV_ID"
            cmb.SelectedValue = field.LIF_VALUE
        Next
        ' With no fields the tab would be empty, so it is removed.
        If TlpFields.Controls.Count = 0 Then Tab.TabPages.Remove(TabFields)
    End Sub

    Private Sub EnableFields()
        ' One item keeps every field open. With several, a field is open only while its box is
        ' ticked.
        TxtLot.Enabled = OneItem OrElse ChkLot.Checked
        DtpExpiryDate.Enabled = OneItem OrElse ChkExpiryDate.Checked
        DtpCreatedDate.Enabled = OneItem OrElse ChkCreatedDate.Checked
        TxtWeight.Enabled = OneItem OrElse ChkWeight.Checked
        TxtSerial.Enabled = OneItem OrElse ChkSerial.Checked
    End Sub

    Private Sub Chk_CheckedChanged(sender As Object, e As EventArgs) Handles ChkLot.CheckedChanged, ChkExpiryDate.CheckedChanged,
        ChkCreatedDate.CheckedChanged, ChkWeight.CheckedChanged, ChkSerial.CheckedChanged
        EnableFields()
    End Sub

    Private Sub BtnClose_Click(sender As Object, e As EventArgs) Handles BtnClose.Click
        Me.Close()
    End Sub

    Private Sub BtnSave_Click(sender As Object, e As EventArgs) Handles BtnSave.Click
        Try
            ' An empty weight is no weight.
            Dim weight As Decimal? = Nothing
            ' CDec uses the current culture, and text it cannot read throws. That lands in the
            ' Catch below, which shows the error and saves nothing.
            If TxtWeight.Text.Trim <> String.Empty Then weight = CDec(TxtWeight.Text.Trim)

            If OneItem Then
                ' With one item sumId is a single LPI_ID, so CDec yields that id.
                service.TmtInventoryLpniItemsUpdate(CDec(sumId), ctx.UserName, TxtLot.Text.Trim, DateOf(DtpExpiryDate), DateOf(DtpCreatedDate),
                                                    weight, TxtSerial.Text.Trim, CDec(CmbQualityState.SelectedValue))
                ' Only the additional fields whose value was changed are saved.
                For Each cmb As ComboBox In TlpFields.Controls.OfType(Of ComboBox)()
                    Dim field As VIN_LPNITEMS_FIELDS_VO1 = cmb.Tag
                    ' A combo with nothing selected, or still at its original value, is skipped.
                    If cmb.SelectedValue IsNot Nothing AndAlso CLng(cmb.SelectedValue) <> field.LIF_VALUE Then
                        service.UpdateAdditionalField(field.LIF_ID, CDec(cmb.SelectedValue), ctx.UserName)
                    End If
                Next
            Else
                ' With several items at least one box must be ticked. Otherwise an alert shows and
                ' the window stays open.
                If Not (ChkLot.Checked Or ChkExpiryDate.Checked Or ChkCreatedDate.Checked Or ChkWeight.Checked Or ChkSerial.Checked) Then
                    CCLControls.CCLUtilidades.ShowAlert("Marque los datos a modificar")
                    Exit Sub
                End If
                ' Each flag says whether its datum is set on all the items ("Y") or left as is ("N").
                service.TmtInventoryLpniItemsUpdateAll(sumId, ctx.UserName, IIf(ChkLot.Checked, "Y", "N"), TxtLot.Text.Trim,
                                                       IIf(ChkExpiryDate.Checked, "Y", "N"), DateOf(DtpExpiryDate),
                                                       IIf(ChkCreatedDate.Checked, "Y", "N"), DateOf(DtpCreatedDate),
                                                       IIf(ChkWeight.Checked, "Y", "N"), weight,
                                                       IIf(ChkSerial.Checked, "Y", "N"), TxtSerial.Text.Trim)
            End If
            ' The window closes only after a save succeeds; any error above leaves it open.
            MessageBox.Show(Util.GetResxMessage("TmtLpnItemsEditSuccess"), Util.GetResxMessage("AppMessage"), MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
            Me.Close()
        Catch ex As Exception
            CCLControls.CCLUtilidades.ShowError(ex)
        End Try
    End Sub
End Class
