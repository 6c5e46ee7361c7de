Imports CCLControls.CCLUtilidades

''' <summary>
''' Modal item picker: search the owner's items (paged in CCLDatagridControl), gather the chosen
''' ones in a list and hand that list back from ShowDialog.
''' </summary>
Public Class FindTmtItemsForm_Mod
    Implements CCLControls.CCLIDatagridControl

    Private ctx As SWSecure.SecurityContext
    Private l As New List(Of VMT_ITEMS_VO1)
    Private OwnerId As Long
    Private ServiceInbound As IServiceMain = New ServiceMain()
    ''' <summary>
    ''' The items of the page on show, by MAI_ID, so the selected grid rows give back their items.
    ''' </summary>
    Private pageItems As New Dictionary(Of Long, VMT_ITEMS_VO1)
    Private hItems As New Hashtable

    Public Sub New(ByRef _ctx As SWSecure.SecurityContext, ByRef _OwnerId As Long)
        InitializeComponent()
        ctx = _ctx
        OwnerId = _OwnerId
        SetResources()
    End Sub

    Private Sub FindTmtItemsForm_Mod_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' The "-" placeholder with ITT_ID 0 comes first: type 0 is no type filter.
            Dim lTypes As New List(Of TMT_ITEM_TYPES)
            lTypes.Add(New TMT_ITEM_TYPES With {.ITT_DESCRIPTION = "-", .ITT_ID = 0})
            lTypes.AddRange(ServiceInbound.TmtItemTypesGetCList(OwnerId))
            CmbTypeItem.DataSource = lTypes
            CmbTypeItem.DisplayMember = "ITT_DESCRIPTION"
            CmbTypeItem.ValueMember = "ITT_ID"
            CmbTypeItem.SelectedIndex = 0

            LoadColumnas()
            ' A double click on a found item adds the selected items, as the add button does.
            AddHandler DatagridControlCCL1.CCLDataGridView.CellDoubleClick, Sub(s, ev) AddItemToList()

            ' Binding an empty list creates the columns of the working list, styled by name.
            DgvAddedItem.DataSource = l.ToArray()
            ApplyCustomStyleDG2()
            TxtSku.Focus()
        Catch ex As Exception
            ShowError(ex)
        End Try
    End Sub

    Private Sub SetResources()
        Using rm As New Resources.ResXResourceSet(My.Resources.langFile)
            Text = rm.GetString("TmtItemsFindFrm")
            LblTitle.Text = rm.GetString("TmtItemsFindFrm")
            BtnSearch.Text = rm.GetString("AppSearchBtn")
            BtnSelect.Text = rm.GetString("AppSelectBtn")
            BtnCancel.Text = rm.GetString("AppCancelBtn")
            BtnAdd.Text = rm.GetString("AppAddToListBtn")
            BtnDeleted.Text = rm.GetString("AppDeleteBtn")
            LblSku.Text = rm.GetString("TmtItemsSkuLbl")
            LblSku2.Text = rm.GetString("TmtItemsSku2Lbl")
            LblDescription.Text = rm.GetString("TmtItemsDescriptionLbl")
            LblTypeItem.Text = rm.GetString("TmtItemsTypeItemLbl")
            LblItemToList.Text = rm.GetString("ItemToListLbl")
        End Using
    End Sub

    Public Sub LoadBotonesPersonalizados() Implements CCLControls.CCLIDatagridControl.LoadBotonesPersonalizados
    End Sub

    Public Sub LoadColumnas() Implements CCLControls.CCLIDatagridControl.LoadColumnas
        ' The service sorts the items by SKU, so the columns are not sortable.
        Using rm As New Resources.ResXResourceSet(My.Resources.langFile)
            DatagridControlCCL1.AgregarColumnas("MAI_SKU", rm.GetString("TmtItemsSkuLbl"), True, GetType(String), CCLControls.Controls.TipoCampoDataGridView.ColumnaDeTexto, True, True, False, CCLControls.Controls.TipoOrden.Ascendente, True, True, 90)
            DatagridControlCCL1.AgregarColumnas("MAI_SKU2", rm.GetString("TmtItemsSku2Lbl"), True, GetType(String), CCLControls.Controls.TipoCampoDataGridView.ColumnaDeTexto, True, True, False, CCLControls.Controls.TipoOrden.Ninguno, True, True, 90)
            DatagridControlCCL1.AgregarColumnas("MAI_DESCRIPTION", rm.GetString("TmtItemsDescriptionLbl"), True, GetType(String), CCLControls.Controls.TipoCampoDataGridView.ColumnaDeTexto, True, True, False, CCLControls.Controls.TipoOrden.Ninguno, True, True, 220)
            DatagridControlCCL1.AgregarColumnas("UOM_NAME_HANDLING", rm.GetString("TmtItemsUomPrLbl"), True, GetType(String), CCLControls.Controls.TipoCampoDataGridView.ColumnaDeTexto, True, True, False, CCLControls.Controls.TipoOrden.Ninguno, True, True, 90)
            DatagridControlCCL1.AgregarColumnas("MAI_STATE", rm.GetString("TmtItemsStateLbl"), True, GetType(String), CCLControls.Controls.TipoCampoDataGridView.ColumnaDeTexto, True, True, False, CCLControls.Controls.TipoOrden.Ninguno, True, True, 60)
            DatagridControlCCL1.AgregarColumnas("ITT_DESCRIPTION", rm.GetString("TmtItemsItemTypeNameLbl"), True, GetType(String), CCLControls.Controls.TipoCampoDataGridView.ColumnaDeTexto, True, True, False, CCLControls.Controls.TipoOrden.Ninguno, True, True, 100)
            DatagridControlCCL1.AgregarColumnas("ITC_NAME", rm.GetString("TmtItemsItemCategoryNameLbl"), True, GetType(String), CCLControls.Controls.TipoCampoDataGridView.ColumnaDeTexto, True, True, False, CCLControls.Controls.TipoOrden.Ninguno, True, True, 100)
        End Using
    End Sub

    ''' <summary>
    ''' One page of the items matching the filters; the count gets the same filters, so the pager
    ''' matches the rows. Type 0 and empty texts are no filter.
    ''' </summary>
    Public Sub LoadDatos(ByVal Initialize As Boolean) Implements CCLControls.CCLIDatagridControl.LoadDatos
        Try
            Cursor = Cursors.WaitCursor
            BtnSearch.Enabled = False
            Dim ItTId As Long = CLng(CmbTypeItem.SelectedValue)
            Dim items As List(Of VMT_ITEMS_VO1) = ServiceInbound.TmtItemsGetFilter(OwnerId, DatagridControlCCL1.CCLPaginacionRegistroInicial(Initialize), DatagridControlCCL1.CCLPaginacionCantidadRegistros,
                                                                                   Sku:=TxtSku.Text.Trim, Description:=TxtDescription.Text.Trim, ItemTypeId:=ItTId, Sku2:=TxtSku2.Text.Trim)
            pageItems = items.ToDictionary(Function(i) i.MAI_ID)
            DatagridControlCCL1.DataSource(Of VMT_ITEMS_VO1)(items, ServiceInbound.TmtItemsGetCountByFilter(OwnerId, Sku:=TxtSku.Text.Trim, Description:=TxtDescription.Text.Trim, ItemTypeId:=ItTId, Sku2:=TxtSku2.Text.Trim))
        Catch ex As Exception
            ShowError(ex)
        Finally
            BtnSearch.Enabled = True
            Cursor = Cursors.Default
        End Try
    End Sub

    Public Sub LoadDetalleColumnasTipoComboBox() Implements CCLControls.CCLIDatagridControl.LoadDetalleColumnasTipoComboBox
    End Sub

    Private Sub ApplyCustomStyleDG2()
        For Each col As DataGridViewColumn In DgvAddedItem.Columns
            col.Visible = False
        Next
        DgvAddedItem.ReadOnly = True
        DgvAddedItem.SelectionMode = DataGridViewSelectionMode.FullRowSelect

        Using rm As New Resources.ResXResourceSet(My.Resources.langFile)
            Util.ApplyCustomStyleDColumn(DgvAddedItem, "MAI_SKU", rm.GetString("TmtItemsSkuLbl"), 90, 1, True)
            Util.ApplyCustomStyleDColumn(DgvAddedItem, "MAI_SKU2", rm.GetString("TmtItemsSku2Lbl"), 90, 2, True)
            Util.ApplyCustomStyleDColumn(DgvAddedItem, "MAI_DESCRIPTION", rm.GetString("TmtItemsDescriptionLbl"), 220, 3, True)
            Util.ApplyCustomStyleDColumn(DgvAddedItem, "UOM_NAME_HANDLING", rm.GetString("TmtItemsUomPrLbl"), 90, 4, True)
            Util.ApplyCustomStyleDColumn(DgvAddedItem, "MAI_STATE", rm.GetString("TmtItemsStateLbl"), 60, 5, True)
        End Using
    End Sub

    ''' <summary>
    ''' Returns the chosen items when the dialog ended with Select, else Nothing.
    ''' </summary>
    Public Shadows Function ShowDialog() As List(Of VMT_ITEMS_VO1)
        MyBase.ShowDialog()
        If DialogResult = DialogResult.OK Then Return l
        Return Nothing
    End Function

    Private Sub AddItemToList()
        ' hItems is keyed by MAI_ID so the same item is never added twice.
        For Each row As DataRow In DatagridControlCCL1.CCLDatosSeleccionados.Rows
            Dim item As VMT_ITEMS_VO1 = pageItems(CLng(row("MAI_ID")))
            If Not hItems.Contains(item.MAI_ID) Then
                l.Add(item)
                hItems.Add(item.MAI_ID, item)
            End If
        Next
        ShowList()
    End Sub

    Private Sub ShowList()
        ' A new data source makes new columns, so they are styled again.
        DgvAddedItem.DataSource = l.ToArray()
        ApplyCustomStyleDG2()
        Using rm As New Resources.ResXResourceSet(My.Resources.langFile)
            TlsAddToList.Text = rm.GetString("AppRowCountLbl") & CStr(DgvAddedItem.RowCount)
        End Using
        BtnSelect.Enabled = l.Count > 0
    End Sub

    Private Sub BtnSearch_Click(sender As Object, e As EventArgs) Handles BtnSearch.Click
        LoadDatos(True)
    End Sub

    Private Sub Txt_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtSku.KeyUp, TxtSku2.KeyUp, TxtDescription.KeyUp
        If e.KeyCode = Keys.Enter Then
            LoadDatos(True)
        End If
    End Sub

    Private Sub DatagridControlCCL1_DalvodexConsultarDatos(dtgControl As CCLControls.CCLDatagridControl) Handles DatagridControlCCL1.CCLConsultarDatos
        LoadDatos(False)
    End Sub

    Private Sub BtnAdd_Click(sender As Object, e As EventArgs) Handles BtnAdd.Click
        AddItemToList()
    End Sub

    Private Sub BtnDeleted_Click(sender As Object, e As EventArgs) Handles BtnDeleted.Click
        For Each r As DataGridViewRow In DgvAddedItem.SelectedRows
            Dim itemRemove As VMT_ITEMS_VO1 = r.DataBoundItem
            ' Remove from the key table and the list together, or a removed item could never be
            ' added again.
            hItems.Remove(itemRemove.MAI_ID)
            l.Remove(itemRemove)
        Next
        ShowList()
    End Sub

    Private Sub BtnSelect_Click(sender As Object, e As EventArgs) Handles BtnSelect.Click
        DialogResult = DialogResult.OK
        Close()
    End Sub

    Private Sub BtnCancel_Click(sender As Object, e As EventArgs) Handles BtnCancel.Click
        DialogResult = DialogResult.Cancel
        Close()
    End Sub
End Class
