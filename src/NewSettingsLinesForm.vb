''' <summary>
''' One new line of an LPN setting (Agregar of the setting's lines): where (location and LPN),
''' which stock (item, quality state, lot, dates, serial) and the quantity to adjust. The quantity
''' before is the stock of that LPN line now (0 when there is none); after is before plus the
''' quantity.
''' </summary>
Public Class NewSettingsLinesForm

    Dim ctx As SWSecure.SecurityContext
    Dim service As IServiceMain
    Dim o As VIN_LPN_SETTINGSLINES_VO1 = Nothing
    Dim item As VMT_ITEMS_VO1
    Dim lpn As VIN_LPNS_VO7
    Dim LocationId As Nullable(Of Long)
    Dim LocationCode As String
    Dim TrueColor As Color = Color.LightGreen
    Dim FalseColor As Color = Color.IndianRed

    Public Sub New(ByRef ctx As SWSecure.SecurityContext)
        InitializeComponent()
        Me.ctx = ctx
        Me.service = New ServiceMain
        SetResources()
    End Sub

    Private Sub NewSettingsLinesForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Both lists start with a "-" entry that stands for no choice.
            CmbLocationType.DataSource = service.TlyLocationTypeCmbList()
            CmbLocationType.DisplayMember = "LCT_DESCRIPTION"
            CmbLocationType.ValueMember = "LCT_CODE"
            CmbQaState.DataSource = service.VmtQualityStateCmbList(ctx.Owner.OWN_ID, ctx.Depot.DPT_ID)
            CmbQaState.DisplayMember = "QST_NAME"
            CmbQaState.ValueMember = "QST_ID"
        Catch ex As Exception
            CCLUtilidades.ShowError(ex)
        End Try
    End Sub

    Private Sub SetResources()
        Me.Text = GetResxMessage("VinLpnSettingsLinesNewTitle")
        Me.LblTitle.Text = GetResxMessage("VinLpnSettingsLinesNewTitle")
        Me.GroupBox1.Text = GetResxMessage("AppInfoGeneral")
        Me.LblLocationType.Text = GetResxMessage("AppLocationTypeLbl")
        Me.LblLocation.Text = GetResxMessage("AppLocationLbl")
        Me.LblLpn.Text = GetResxMessage("AppLpnLbl")
        Me.LblSku.Text = GetResxMessage("AppSkuLbl")
        Me.LblMaiDescription.Text = GetResxMessage("AppDescriptionLbl")
        Me.LblUom.Text = GetResxMessage("AppUomLbl")
        Me.LblQaState.Text = GetResxMessage("AppQaStateLbl")
        Me.LblLot.Text = GetResxMessage("AppLotLbl")
        Me.LblCreatedDate.Text = GetResxMessage("AppCreateDateLbl")
        Me.LblExpiryDate.Text = GetResxMessage("AppExpiryDateLbl")
        Me.LblSerial.Text = GetResxMessage("AppSerialLbl")
        Me.LblQty.Text = GetResxMessage("AppQtyLbl")
        Me.BtnClose.Text = GetResxMessage("AppCloseBtn")
    End Sub

    ''' <summary>
    ''' Shadows Form.ShowDialog so the caller gets the new line; it is Nothing unless Aceptar
    ''' closed the dialog with OK.
    ''' </summary>
    Public Shadows Function ShowDialog() As VIN_LPN_SETTINGSLINES_VO1
        MyBase.ShowDialog()
        Return Me.o
    End Function

    ''' <summary>
    ''' Looks the item up by SKU in the owner's items; the SKU box turns green or red.
    ''' </summary>
    Private Sub FindItem()
        item = Nothing
        If TxtSku.Text.Trim <> String.Empty Then item = service.VmtItemsGetList(ctx.Owner.OWN_ID, TxtSku.Text.Trim)
        If item Is Nothing Then
            TxtSku.BackColor = FalseColor
            TxtMaiDescription.Text = Nothing
            TxtUom.Text = Nothing
        Else
            TxtSku.BackColor = TrueColor
            TxtMaiDescription.Text = item.MAI_DESCRIPTION
            TxtUom.Text = item.UOM_NAME_HANDLING
        End If
    End Sub

    ''' <summary>
    ''' Looks the location up by its code in the depot, as a rack position, platform or traffic
    ''' area after the chosen type.
    ''' </summary>
    Private Sub FindLocation()
        LocationId = Nothing
        LocationCode = Nothing
        Dim Code As String = TxtLocation.Text.Trim
        If Code <> String.Empty Then
            Select Case CStr(CmbLocationType.SelectedValue)
                Case "RCP"
                    Dim Rcp As VLY_RACK_POSITIONS_VO1 = service.TlyRackPositionsGetByCode(ctx.Depot.DPT_ID, Code)
                    If Rcp IsNot Nothing Then LocationId = Rcp.RCP_ID : LocationCode = Rcp.RCP_CODE
                Case "PTF"
                    Dim Ptf As TLY_PLATFORMS = service.TlyPlatformsGetByCode(ctx.Depot.DPT_ID, Code)
                    If Ptf IsNot Nothing Then LocationId = Ptf.PTF_ID : LocationCode = Ptf.PTF_CODE
                Case "TRA"
                    Dim Tra As TLY_TRAFFIC_AREAS = service.TlyTrafficAreasGetByCode(ctx.Depot.DPT_ID, Code)
                    If Tra IsNot Nothing Then LocationId = Tra.TRA_ID : LocationCode = Tra.TRA_CODE
            End Select
        End If
        If LocationId.HasValue Then
            TxtLocation.BackColor = TrueColor
            TxtLocation.Text = LocationCode
        Else
            TxtLocation.BackColor = FalseColor
        End If
    End Sub

    ''' <summary>
    ''' Looks the LPN up by code in the owner and depot. A code that is not found stays allowed (a
    ''' new LPN at the location); its box turns yellow instead of green.
    ''' </summary>
    Private Sub FindLpn()
        lpn = Nothing
        If TxtLpn.Text.Trim <> String.Empty Then lpn = service.TinLpnIemsGetList(ctx.Owner.OWN_ID, ctx.Depot.DPT_ID, TxtLpn.Text.Trim)
        TxtLpn.BackColor = If(lpn Is Nothing, Color.Khaki, TrueColor)
    End Sub

    Private Sub BtnSku_Click(sender As Object, e As EventArgs) Handles BtnSku.Click
        Try
            FindItem()
        Catch ex As Exception
            CCLUtilidades.ShowError(ex)
        End Try
    End Sub

    Private Sub BtnLocation_Click(sender As Object, e As EventArgs) Handles BtnLocation.Click
        Try
            FindLocation()
        Catch ex As Exception
            CCLUtilidades.ShowError(ex)
        End Try
    End Sub

    Private Sub BtnLpn_Click(sender As Object, e As EventArgs) Handles BtnLpn.Click
        Try
            FindLpn()
        Catch ex As Exception
            CCLUtilidades.ShowError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' The stock the LPN holds now of this item, quality state, lot and serial, through the LPN
    ''' items query; the matching LPN item becomes the line's LSL_LPNITEM_ID.
    ''' </summary>
    Private Function StockBefore(Line As VIN_LPN_SETTINGSLINES_VO1) As Decimal
        If Not Line.LSL_LPN_ID.HasValue Then Return 0
        Dim Results As Hashtable = service.TmtInventoryGetLpnitemsQueryString(ctx.Owner.OWN_ID, ctx.Depot.DPT_ID, 1, Nothing, 0, 100,
                                                                                Line.LSL_LPN_CODE, Line.LSL_ITEM_SKU, Nothing,
                                                                                Line.LSL_ITEM_LOT, Line.LSL_ITEM_SERIAL, Nothing,
                                                                                Line.LSL_ITEM_QA_STATE_ID, Nothing)
        For Each r As DataRow In service.TmtInventoryGetQueryResultSet(CStr(Results("1"))).Rows
            If r("LPN_CODE").ToString = Line.LSL_LPN_CODE AndAlso r("MAI_SKU").ToString = Line.LSL_ITEM_SKU AndAlso
               r("LPI_LOT").ToString = If(Line.LSL_ITEM_LOT, "") AndAlso r("LPI_SERIAL").ToString = If(Line.LSL_ITEM_SERIAL, "") AndAlso
               CLng(r("QST_ID")) = Line.LSL_ITEM_QA_STATE_ID Then
                Line.LSL_LPNITEM_ID = CLng(r("LPI_ID"))
                Return CDec(r("LPI_EACH_QTY"))
            End If
        Next
        Return 0
    End Function

    Private Sub BntSave_Click(sender As Object, e As EventArgs) Handles BntSave.Click
        Try
            Dim Qty As Decimal
            FindLocation()
            FindLpn()
            FindItem()
            If Not LocationId.HasValue Then
                MessageBox.Show("Debe ingresar una ubicación válida")
                Return
            End If
            If TxtLpn.Text.Trim = String.Empty Then
                MessageBox.Show("Debe ingresar el LPN")
                Return
            End If
            If item Is Nothing Then
                MessageBox.Show("Debe ingresar el SKU")
                Return
            End If
            If CmbQaState.SelectedIndex <= 0 Then
                MessageBox.Show("Debe seleccionar el estado de calidad")
                Return
            End If
            If Not Decimal.TryParse(TxtQty.Text, Qty) OrElse Qty = 0 Then
                MessageBox.Show("Debe ingresar la cantidad")
                Return
            End If

            Dim Line As New VIN_LPN_SETTINGSLINES_VO1
            Line.LSL_LOCATION_TYPE = CStr(CmbLocationType.SelectedValue)
            Line.LSL_LOCATION_ID = LocationId
            Line.LSL_LOCATION = LocationCode
            Line.LSL_LPN_CODE = TxtLpn.Text.Trim
            If lpn IsNot Nothing Then Line.LSL_LPN_ID = lpn.LPN_ID
            Line.LSL_ITEM_ID = item.MAI_ID
            Line.LSL_ITEM_SKU = item.MAI_SKU
            Line.LSL_ITEM_DESCRIPTION = item.MAI_DESCRIPTION
            Line.LSL_ITEM_PRICE = item.MAI_PRICE
            Line.LSL_TAXES = item.MAI_TAXES
            Line.LSL_UOM_ID = item.MAI_UOM_HANDLING_ID
            Line.LSL_UOM_DESCRIPTION = item.UOM_NAME_HANDLING
            Line.LSL_PACKAGING = item.MAI_PACKAGING
            Line.LSL_ITEM_QA_STATE_ID = CLng(CmbQaState.SelectedValue)
            Line.LSL_ITEM_QA_STATE_NAME = CType(CmbQaState.SelectedItem, VMT_QUALITY_STATES_VO1).QST_NAME
            If TxtLot.Text.Trim <> String.Empty Then Line.LSL_ITEM_LOT = TxtLot.Text.Trim
            If TxtSerial.Text.Trim <> String.Empty Then Line.LSL_ITEM_SERIAL = TxtSerial.Text.Trim
            Line.LSL_ITEM_CREATED_DATE = Util.CTypeDateString(TxtCreatedDate.Text)
            Line.LSL_ITEM_EXPIRY_DATE = Util.CTypeDateString(TxtExpiryDate.Text)
            Line.LSL_QTY = Qty
            Line.LSL_QTY_BEFORE = StockBefore(Line)
            Line.LSL_QTY_AFTER = Line.LSL_QTY_BEFORE + Qty

            Me.o = Line
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Close()
        Catch ex As Exception
            CCLUtilidades.ShowError(ex)
        End Try
    End Sub

    Private Sub BtnClose_Click(sender As Object, e As EventArgs) Handles BtnClose.Click
        Me.Close()
    End Sub
End Class
