' A form that sets one quality state on a batch of selected LPN items. The constructor stores the
' security context and the selected rows, creates the service and sets localized captions. Load
' fills the quality-state combo and walks the rows to count distinct SKUs and LPNs, total the
' quantities, and build a comma-joined ID string and a semicolon-joined quantity string in the
' same row order. Save splits both strings back apart and calls the update service once per ID
' with its matching quantity.
Imports SW_INTEGRATION_DB.SwIntegration
Public Class EditAllLpnItems
    Dim ctx As SWSecure.SecurityContext
    Dim service As IServiceMain
    Dim _DatosSeleccionados As Data.DataTable = Nothing
    Dim listSkus As List(Of String) = New List(Of String)
    Dim listLpns As List(Of String) = New List(Of String)
    Dim sumQty As Decimal = 0
    ''' <summary>
    ''' sumId and strQty are parallel: the i-th ID pairs with the i-th quantity, and Save depends on
    ''' that pairing.
    ''' </summary>
    Dim sumId As String = String.Empty
    Dim strQty As String = String.Empty
    ''' <summary>
    ''' The selected table must hold the columns MAI_SKU, LPN_CODE, LPI_EACH_QTY, LPI_ID and QST_ID,
    ''' which Load reads for every row.
    ''' </summary>
    Sub New(ByRef ctx As SWSecure.SecurityContext, DatosSeleccionados As Data.DataTable)
        ' Llamada necesaria para el diseñador.
        InitializeComponent()
        Me.WindowState = FormWindowState.Maximized
        service = New ServiceMain
        Me.ctx = ctx
        _DatosSeleccionados = DatosSeleccionados
        SetResources()
    End Sub

    Private Sub EditAllLpnItems_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Using rs As Resources.ResXResourceSet = New System.Resources.ResXResourceSet(My.Resources.langFile)
                Dim combo As New List(Of VMT_QUALITY_STATES_VO1)
                ' A "-" entry with ID 0 goes first, ahead of the states returned by the service.
                Dim valAll As New VMT_QUALITY_STATES_VO1
                valAll.QST_NAME = "-"
                valAll.QST_ID = 0
                combo.Add(valAll)
                combo.AddRange(service.TmtInventoryGetQualityStates(ctx.Owner.OWN_ID))
                CmbQualityState.DataSource = combo
                CmbQualityState.DisplayMember = rs.GetString("TmtQueryLpnItemsQualityStatesTextFrm")
                CmbQualityState.ValueMember = rs.GetString("TmtQueryLpnItemsQualityStatesValueFrm")
                For Each row As Data.DataRow In _DatosSeleccionados.Rows
                    Dim sku = row("MAI_SKU").ToString
                    ' The Contains checks keep both lists distinct, so rows with SKUs A, A, B
                    ' count as 2.
                    If Not listSkus.Contains(sku) Then listSkus.Add(sku)
                    Dim lpn = row("LPN_CODE").ToString
                    If Not listLpns.Contains(lpn) Then listLpns.Add(lpn)
                    sumQty += row("LPI_EACH_QTY")
                    ' A separator is added only before entries after the first, so IDs 5 and 9
                    ' give "5,9" and quantities 3 and 4 give "3;4".
                    If Not sumId = String.Empty Then sumId &= ","
                    sumId &= row("LPI_ID")
                    If Not strQty = String.Empty Then strQty &= ";"
                    strQty &= row("LPI_EACH_QTY")
                    ' Count stays 1 only while every row so far shares one SKU, so the combo
                    ' follows the last such row and stops changing once a second SKU appears.
                    If listSkus.Count = 1 Then CmbQualityState.SelectedValue = Convert.ToDecimal(row("QST_ID"))

                Next
                TxtSku.Text = listSkus.Count
                TxtUnidades.Text = sumQty
                TxtLpn.Text = listLpns.Count
            End Using
        Catch ex As Exception
            CCLControls.CCLUtilidades.ShowError(ex)
        End Try
    End Sub

    Private Sub SetResources()
        Using rs As Resources.ResXResourceSet = New System.Resources.ResXResourceSet(My.Resources.langFile)
            Me.Text = rs.GetString("TmtCreateEditLpnItemsTitleLbl")
            LblTitle.Text = rs.GetString("TmtCreateEditLpnItemsTitleLbl")
            TabMateriales.Text = rs.GetString("AppInfoGeneral")
            BtnClose.Text = rs.GetString("AppCloseBtn")
            BtnSave.Text = rs.GetString("AppUpdateBtn")
            ' The designer puts LblLpn beside TxtSku and LblSku beside TxtLpn.
            LblSku.Text = rs.GetString("AppNumLpnLbl")
            LblLpn.Text = rs.GetString("AppNumSkuLbl")
            LblDescription.Text = rs.GetString("AppQtyLbl")
            LblQualityState.Text = rs.GetString("AppQualityStatesLbl")
        End Using
    End Sub

    Private Sub BtnClose_Click(sender As Object, e As EventArgs) Handles BtnClose.Click
        Me.Close()
    End Sub

    Private Sub BtnSave_Click(sender As Object, e As EventArgs) Handles BtnSave.Click
        Try
            Dim QualityState As String = CmbQualityState.SelectedValue
            Dim qty As Decimal? = TxtUnidades.Text
            ' Splitting an empty sumId yields one empty element, which the check below skips.
            Dim listID As String() = Split(sumId, ",")
            Dim valueQty As String() = Split(strQty, ";")

            For i As Integer = 0 To listID.Length - 1
                If Not listID(i) = "" Then
                    ' Each item is sent its own quantity from valueQty, not the total shown in
                    ' TxtUnidades.
                    service.TinLpnitemsUpdateQuality(listID(i), QualityState, valueQty(i), ctx.UserName)
                End If
            Next
            ' If any update throws, the loop stops and the earlier items stay updated.
            MessageBox.Show(Util.GetResxMessage("TmtLpnItemsEditSuccess"), Util.GetResxMessage("AppMessage"), MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
            Me.Close()
        Catch ex As Exception
            CCLControls.CCLUtilidades.ShowError(ex)
        End Try

    End Sub
End Class
