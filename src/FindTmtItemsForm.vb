' A search dialog that pages through items from the service and lets the user collect chosen rows
' into a second grid, which ShowDialog returns. The Load handler disables searching and starts a
' background worker that fetches units of measure. When the worker completes, the item-type combo
' is filled, both grids are bound and styled, and searching is enabled again. Search fetches one
' page of Range rows from CurrentIndex plus a total count, which drive the paging buttons and
' range label. Add and delete keep the list l and the hashtable hItems in step, rebind the second
' grid and recount its quantity total.
Imports CCLControls.CCLUtilidades


Public Class FindTmtItemsForm

    Private ctx As SWSecure.SecurityContext
    ''' <summary>
    ''' Holds the items the user has added, in the order they were added. DgvAddedItem shows array
    ''' snapshots of it, and ShowDialog returns it.
    ''' </summary>
    Private l As New List(Of VMT_ITEMS_VO1)
    Private OwnerId As Long
    Private ServiceInbound As IServiceMain = New ServiceMain()
    ''' <summary>
    ''' Page size: the number of rows each Search asks the service for.
    ''' </summary>
    Private Range As Long = 100
    ''' <summary>
    ''' Zero-based offset of the first row of the page currently shown. For example, 200 means the
    ''' third page when Range is 100.
    ''' </summary>
    Private CurrentIndex As Long = 0
    ''' <summary>
    ''' Stays at -1 until the first Search, then holds the total matching rows reported by the count
    ''' query.
    ''' </summary>
    Private EstimatedRowCount As Long = -1
    Private WithEvents BackgroundWorker1 As New System.ComponentModel.BackgroundWorker
    ''' <summary>
    ''' Filled on the worker thread by DoWork. If the fetch fails, the exception is swallowed and
    ''' this stays Nothing when both grids are styled.
    ''' </summary>
    Private Uoms As List(Of TIN_UOMS)
    ''' <summary>
    ''' Maps MAI_ID to item for every entry in l, so the same item cannot be added twice.
    ''' </summary>
    Private hItems As New Hashtable

    ''' <summary>
    ''' InitializeComponent must run before SetResources, because SetResources writes captions into
    ''' the designer-created controls.
    ''' </summary>
    Public Sub New(ByRef _ctx As SWSecure.SecurityContext, ByRef _OwnerId As Long)
        InitializeComponent()
        ctx = _ctx
        OwnerId = _OwnerId
        SetResources()
    End Sub

    Private Sub LoadValuesForm()

        Try
            LblRange.Text = ""
        Catch ex As Exception
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' Searching stays disabled and the wait cursor stays on until
    ''' BackgroundWorker1_RunWorkerCompleted re-enables them in its Finally block.
    ''' </summary>
    Private Sub FindTmtItemsForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Try

            BtnSearch.Enabled = False
            Cursor = Cursors.WaitCursor
            LoadValuesForm()
            StartWorker1() 'get Uoms, Types, FillDataGrid
        Catch ex As Exception
            Throw ex
        End Try

    End Sub

    ''' <summary>
    ''' Reads every caption from the resource set built from My.Resources.langFile, then disposes it
    ''' at the end of the Using block.
    ''' </summary>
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
            LblPathMenu.Text = rm.GetString("TmtItemsFindPathMenuLbl")
        End Using
    End Sub


    ''' <summary>
    ''' Runs the page query and the count query with the same SKU, description, type and SKU2
    ''' filters. It then sets the buttons and range label from EstimatedRowCount. For example, with
    ''' 250 matches and CurrentIndex 200, the label starts "201-250" and ends with "250", Previous
    ''' is enabled, and Next is disabled because 250 is not greater than 300.
    ''' </summary>
    Private Sub Search()
        Try
            Cursor = Cursors.WaitCursor
            BtnSearch.Enabled = False
            ' The combo's first entry has ITT_ID 0, so this is 0 while "-" is selected.
            Dim ItTId As Long = CLng(CmbTypeItem.SelectedValue)

            DataGridView1.DataSource = ServiceInbound.TmtItemsGetFilter(ctx.Owner.OWN_ID, CurrentIndex, Range, TxtSku.Text.Trim, TxtDescription.Text, ItTId, Nothing, Nothing, Nothing, TxtSku2.Text.Trim)
            EstimatedRowCount = ServiceInbound.TmtItemsGetCountByFilter(ctx.Owner.OWN_ID, TxtSku.Text.Trim, TxtDescription.Text, ItTId, Nothing, Nothing, Nothing, Nothing, TxtSku2.Text.Trim)

            '' to enable button
            If DataGridView1.Rows.Count > 0 Then
                BtnSelect.Enabled = True
            Else
                BtnSelect.Enabled = False
            End If

            BtnRefresh.Enabled = EstimatedRowCount <> 0
            BtnPreviousRange.Enabled = CurrentIndex <> 0
            ' Next is enabled only when rows exist beyond the current page.
            BtnNextRange.Enabled = EstimatedRowCount > (CurrentIndex + Range)

            ' With no matches, the label shows "0-0" instead of "1-0".
            If EstimatedRowCount = 0 Then
                LblRange.Text = String.Format("{0}-{1} {2} {3}", CurrentIndex, Math.Min(CurrentIndex + Range, EstimatedRowCount), Util.GetResxMessage("TmtItemsVo1RangeLbl"), EstimatedRowCount)
            Else
                LblRange.Text = String.Format("{0}-{1} {2} {3}", (CurrentIndex + 1), Math.Min(CurrentIndex + Range, EstimatedRowCount), Util.GetResxMessage("TmtItemsVo1RangeLbl"), EstimatedRowCount)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            BtnSearch.Enabled = True
            Cursor = Cursors.Default
        End Try

    End Sub


    ''' <summary>
    ''' Every column is hidden first. The listed columns are then configured through Util with
    ''' caption, width and display order. The unit-of-measure combo column needs Uoms, so this runs
    ''' only after the worker has finished.
    ''' </summary>
    Private Sub ApplyCustomStyleDG1()

        For Each col As DataGridViewColumn In DataGridView1.Columns
            col.Visible = False
        Next

        DataGridView1.ReadOnly = True
        DataGridView1.SelectionMode = DataGridViewSelectionMode.FullRowSelect

        Using rm As New Resources.ResXResourceSet(My.Resources.langFile)
            Util.ApplyCustomStyleDColumn(DataGridView1, "MAI_SKU", rm.GetString("TmtItemsSkuLbl"), 70, 1, True)
            Util.ApplyCustomStyleDColumn(DataGridView1, "MAI_SKU2", rm.GetString("TmtItemsSku2Lbl"), 70, 2, True)

            Util.ApplyCustomStyleDColumn(DataGridView1, "MAI_DESCRIPTION", rm.GetString("TmtItemsDescriptionLbl"), 200, 3, True)
            Util.ApplyCustomStyleComboBoxColumn(DataGridView1, Uoms, "UOM_PR", "MAI_UOM_HANDLING_ID", rm.GetString("TmtItemsUomPrLbl"),
                                               "UOM_DESCRIPTION", "UOM_ID", 120, 4, True)

            Util.ApplyCustomStyleDColumn(DataGridView1, "MAI_STATE", rm.GetString("TmtItemsStateLbl"), 70, 5, True)
            Util.ApplyCustomStyleDColumn(DataGridView1, "ITT_DESCRIPTION", rm.GetString("TmtItemsItemTypeNameLbl"), 70, 6, True)
            Util.ApplyCustomStyleDColumn(DataGridView1, "ITC_NAME", rm.GetString("TmtItemsItemCategoryNameLbl"), 70, 7, True)
        End Using
    End Sub


    ''' <summary>
    ''' Same styling pattern as the search grid, plus the MAI_QTY_AVAILABLE column. That column is
    ''' passed False and a highlight colour, and CountQty sums it.
    ''' </summary>
    Private Sub ApplyCustomStyleDG2()

        For Each col As DataGridViewColumn In DgvAddedItem.Columns
            col.Visible = False
        Next

        DataGridView1.ReadOnly = True

        Using rm As New Resources.ResXResourceSet(My.Resources.langFile)

            Util.ApplyCustomStyleDColumn(DgvAddedItem, "MAI_SKU", rm.GetString("TmtItemsSkuLbl"), 70, 1, True)
            Util.ApplyCustomStyleDColumn(DgvAddedItem, "MAI_SKU2", rm.GetString("TmtItemsSku2Lbl"), 70, 2, True)
            Util.ApplyCustomStyleDColumn(DgvAddedItem, "MAI_DESCRIPTION", rm.GetString("TmtItemsDescriptionLbl"), 200, 3, True)
            Util.ApplyCustomStyleComboBoxColumn(DgvAddedItem, Uoms, "UOM_PR", "MAI_UOM_HANDLING_ID", rm.GetString("TmtItemsUomPrLbl"),
                                              "UOM_DESCRIPTION", "UOM_ID", 120, 4, True)


            Util.ApplyCustomStyleDColumn(DgvAddedItem, "MAI_QTY_AVAILABLE", rm.GetString("VinLpnsVo1QtyAvailbaleLbl"), 110, 4, False, Color.PaleGoldenrod)
            Util.ApplyCustomStyleDColumn(DgvAddedItem, "MAI_STATE", rm.GetString("TmtItemsStateLbl"), 70, 5, True)


        End Using
    End Sub

    Private Sub BtnCancel_Click(sender As Object, e As EventArgs)

        DialogResult = DialogResult.Cancel
        l = Nothing
        Close()

    End Sub

    ''' <summary>
    ''' The IsBusy check prevents RunWorkerAsync from being called while the worker is already
    ''' running, which would raise InvalidOperationException.
    ''' </summary>
    Public Sub StartWorker1() 'Call this from main to start secondary thread
        If BackgroundWorker1.IsBusy Then
            'Do nothing, already busy
        Else
            BackgroundWorker1.RunWorkerAsync()
        End If
    End Sub

    ''' <summary>
    ''' Runs off the UI thread and only loads Uoms, so it touches no controls.
    ''' </summary>
    Private Sub BackgroundWorker1_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork

        Try
            '' bring the uom List
            Uoms = ServiceInbound.TinUomsGetCList()
        Catch
        End Try

    End Sub


    ''' <summary>
    ''' Runs after DoWork has finished. The item types are fetched here directly, and the controls
    ''' are bound.
    ''' </summary>
    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        Try
            Dim lTypes As New List(Of TMT_ITEM_TYPES)
            Dim defaultValue As New TMT_ITEM_TYPES
            ' Placeholder entry with ITT_ID 0, inserted ahead of the service list and selected by
            ' default.
            defaultValue.ITT_DESCRIPTION = "-"
            defaultValue.ITT_ID = 0
            lTypes.Add(defaultValue)
            lTypes.AddRange(ServiceInbound.TmtItemTypesGetCList(ctx.Owner.OWN_ID))

            '' bind combo
            CmbTypeItem.DataSource = lTypes
            CmbTypeItem.DisplayMember = "ITT_DESCRIPTION"
            CmbTypeItem.ValueMember = "ITT_ID"

            CmbTypeItem.SelectedIndex = 0

            ' Empty lists are bound before styling so that the grids have columns for the Util
            ' helpers to configure.
            DataGridView1.DataSource = New List(Of VMT_ITEMS_VO1)
            ApplyCustomStyleDG1()

            DgvAddedItem.DataSource = New List(Of VMT_ITEMS_VO1)
            ApplyCustomStyleDG2()


        Catch ex As Exception
            Throw ex
        Finally
            ' Runs even if loading fails, so the form never stays stuck with searching disabled.
            TxtSku.Focus()
            BtnSearch.Enabled = True
            Cursor = Cursors.Default

        End Try
    End Sub

    Private Sub DataGridView1_SelectionChanged(sender As Object, e As EventArgs) Handles DataGridView1.SelectionChanged

        If DataGridView1.SelectedRows.Count > 0 Then
            BtnSelect.Enabled = True
        Else
            BtnSelect.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Hides the inherited ShowDialog. It blocks until the form closes and returns the added-items
    ''' list instead of a DialogResult.
    ''' </summary>
    Public Shadows Function ShowDialog() As List(Of VMT_ITEMS_VO1)
        MyBase.ShowDialog()
        Return l
    End Function

    ''' <summary>
    ''' Sums MAI_QTY_AVAILABLE over every row of DgvAddedItem, with empty cells counting as zero.
    ''' For example, 2.5, Nothing and 4 give "6.5". A value that Decimal.Parse rejects throws, and
    ''' the exception goes to the caller.
    ''' </summary>
    Private Sub CountQty()
        Try
            Dim qty As Decimal = 0

            For Each row As DataGridViewRow In DgvAddedItem.Rows
                If row.Cells("MAI_QTY_AVAILABLE").Value Is Nothing Then
                    qty += 0
                Else
                    qty += Decimal.Parse(row.Cells("MAI_QTY_AVAILABLE").Value)
                End If
            Next

            LblTotalValue.Text = CStr(qty)
        Catch ex As Exception
            Throw
        End Try

    End Sub

    Private Sub BtnCancel_Click_1(sender As Object, e As EventArgs) Handles BtnCancel.Click
        Close()
    End Sub

    ''' <summary>
    ''' Sets OK, and closes the form only when a row is selected in the search grid.
    ''' </summary>
    Private Sub BtnSelect_Click(sender As Object, e As EventArgs) Handles BtnSelect.Click
        DialogResult = DialogResult.OK

        If DataGridView1.SelectedRows.Count > 0 Then
            Close()
        End If
    End Sub

    ''' <summary>
    ''' A new search always restarts from the first page.
    ''' </summary>
    Private Sub BtnSearch_Click(sender As Object, e As EventArgs) Handles BtnSearch.Click
        CurrentIndex = 0
        Search()
    End Sub

    Private Sub BtnRefresh_Click(sender As Object, e As EventArgs) Handles BtnRefresh.Click
        ' Re-runs the current page, unless the last count found nothing.
        If EstimatedRowCount = 0 Then Exit Sub
        Search()
    End Sub

    Private Sub BtnPreviousRange_Click(sender As Object, e As EventArgs) Handles BtnPreviousRange.Click
        ' Moves back one page, clamping at zero. For example, 100 goes to 0, and 50 would also
        ' become 0.
        If CurrentIndex - Range >= 0 Then
            CurrentIndex -= Range
        Else
            BtnPreviousRange.Enabled = False
            CurrentIndex = 0
        End If
        Search()
    End Sub

    Private Sub BtnNextRange_Click(sender As Object, e As EventArgs) Handles BtnNextRange.Click
        ' Advances only when the next offset is still inside the count. For example, with a count
        ' of 250, an index of 200 stays at 200 and the same page is queried again.
        If CurrentIndex + Range < EstimatedRowCount Then
            CurrentIndex += Range
        Else
            BtnNextRange.Enabled = False
        End If
        Search()
    End Sub

    ''' <summary>
    ''' Enter in the SKU or description box starts a fresh search from the first page.
    ''' </summary>
    Private Sub TxtSku_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtSku.KeyUp, TxtDescription.KeyUp
        If (e.KeyValue = Keys.Enter) Then
            CurrentIndex = 0
            Search()
        End If
    End Sub

    ''' <summary>
    ''' Appends each selected search-grid row whose MAI_ID is not yet in hItems, adding it to both l
    ''' and hItems. Rows that are already present are skipped silently.
    ''' </summary>
    Private Sub AddItemToList()

        If DataGridView1.SelectedRows.Count > 0 Then

            For Each row As DataGridViewRow In DataGridView1.SelectedRows
                Dim item As VMT_ITEMS_VO1 = row.DataBoundItem
                If Not hItems.Contains(item.MAI_ID) Then
                    Dim itemAdded As VMT_ITEMS_VO1 = row.DataBoundItem
                    l.Add(itemAdded)
                    hItems.Add(item.MAI_ID, item)
                End If
            Next

            ' The grid is rebound to a new array each time, so rows added to l show up. Rebinding
            ' raises no CellValueChanged, so the total is recounted here.
            DgvAddedItem.DataSource = l.ToArray()
            CountQty()

            Using rm As New Resources.ResXResourceSet(My.Resources.langFile)
                TlsAddToList.Text = rm.GetString("AppRowCountLbl") & CStr(DgvAddedItem.RowCount)
            End Using

        End If


    End Sub

    Private Sub BtnAdd_Click(sender As Object, e As EventArgs) Handles BtnAdd.Click

        Call AddItemToList()

    End Sub

    ''' <summary>
    ''' Each selected row's item is removed from both hItems and l, so that the item can be added
    ''' again later.
    ''' </summary>
    Private Sub BtnDeleted_Click(sender As Object, e As EventArgs) Handles BtnDeleted.Click

        If DgvAddedItem.SelectedRows.Count > 0 Then

            Dim itemRemove As VMT_ITEMS_VO1
            For Each r As DataGridViewRow In DgvAddedItem.SelectedRows

                itemRemove = r.DataBoundItem
                hItems.Remove(itemRemove.MAI_ID)
                l.Remove(itemRemove)
            Next

            ' Rebinding to a fresh array makes the grid drop the removed rows. The total and the
            ' row-count caption are then refreshed, as after adding.
            DgvAddedItem.DataSource = l.ToArray()
            CountQty()

            Using rm As New Resources.ResXResourceSet(My.Resources.langFile)
                TlsAddToList.Text = rm.GetString("AppRowCountLbl") & CStr(DgvAddedItem.RowCount)
            End Using

        End If

    End Sub


    ''' <summary>
    ''' Double-clicking the search grid does the same as the Add button.
    ''' </summary>
    Private Sub DataGridView1_DoubleClick(sender As Object, e As EventArgs) Handles DataGridView1.DoubleClick
        Call AddItemToList()
    End Sub

    ''' <summary>
    ''' Recomputes the total after a cell edit. A parse failure here is shown to the user instead of
    ''' being rethrown.
    ''' </summary>
    Private Sub DgvAddedItem_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles DgvAddedItem.CellValueChanged
        Try
            CountQty()
        Catch ex As Exception
            ShowError(ex.Message)

        End Try

    End Sub

    ''' <summary>
    ''' Shows a number-format message when a cell value cannot be committed, sets Cancel to False,
    ''' and recounts the total.
    ''' </summary>
    Private Sub DgvAddedItem_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles DgvAddedItem.DataError
        Using rm As New Resources.ResXResourceSet(My.Resources.langFile)
            Dim r As DataGridViewRow = DgvAddedItem.Rows(e.RowIndex)
            MessageBox.Show(rm.GetString("TibInboundDgvNumberError"), "Alert", MessageBoxButtons.OK)

            e.Cancel = False

            Call CountQty()
        End Using

    End Sub
End Class
