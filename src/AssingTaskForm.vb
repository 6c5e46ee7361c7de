' Windows Forms dialog that assigns one task, or every task in a passed row selection, to a user
' picked from one of three user grids. On load it fills the task header labels from the task
' object and the service. A background worker's completion handler then binds each grid to an
' empty typed list and styles its columns before the search button is enabled. Each search reads
' the user filter and the connected-only checkbox, builds a "column direction" sort string from
' the grid's chosen header, rebinds the grid from the service and sets a status image per row.
' Picking a user takes two steps: opening the context menu on a grid records that grid's selected
' bound item, and the menu item turns it into oUser, which the assign button passes to
' SpUserTaskChange.
Imports System.ComponentModel
Imports PRIVEREL.Util

Public Class AssingTaskForm
    ''' <summary>
    ''' Security context whose Owner.OWN_ID, Depot.DPT_ID and UserName are passed to every service
    ''' search and assignment call in this form.
    ''' </summary>
    Private ctx As SWSecure.SecurityContext
    ''' <summary>
    ''' Service instance created per form; all data reads and the task assignment go through it.
    ''' </summary>
    Private ServiceInventory As IServiceMain = New ServiceMain
    ''' <summary>
    ''' Task the form was opened for; its ids fill the header labels, and it is the task assigned
    ''' when no row selection was passed.
    ''' </summary>
    Private oTasks As TMT_TASKS
    ''' <summary>
    ''' False from construction until the worker completion handler has bound and styled all three
    ''' grids.
    ''' </summary>
    Private LoadFlag As Boolean
    ''' <summary>
    ''' User picked through the context menu, built by GetUser from the selected grid row;
    ''' BtnSelected_Click reads its USR_ID and USR_NAME.
    ''' </summary>
    Private oUser As TSC_USERS
    ''' <summary>
    ''' Task type code; LoadValuesForm compares it with the TaskTypes member names, and it is passed
    ''' to the task-type search and to the assignment.
    ''' </summary>
    Private TaskType As String
    ''' <summary>
    ''' Optional rows from the caller's grid; when set, each row's TSK_ID cell is assigned instead
    ''' of oTasks.
    ''' </summary>
    Private _RowsSelected As DataGridViewSelectedRowCollection = Nothing

#Region "Constructor"
    ''' <summary>
    ''' Only stores its arguments and sets captions; data loading waits for the Load event.
    ''' SetResources runs before TaskType is stored, which works because it does not read it.
    ''' </summary>
    Public Sub New(ByRef _ctx As SWSecure.SecurityContext, _o As TMT_TASKS, TaskType As String, Optional ByVal RowsSelected As DataGridViewSelectedRowCollection = Nothing)
        InitializeComponent()
        ctx = _ctx
        oTasks = _o
        _RowsSelected = RowsSelected
        SetResources()
        Me.TaskType = TaskType
        LoadFlag = False
    End Sub

    ''' <summary>
    ''' Reads every caption from the langFile resource set. LblPathMenu gets the raw resource text
    ''' here and is replaced by a formatted version in LoadValuesForm once the task type caption is
    ''' known.
    ''' </summary>
    Private Sub SetResources()
        Using rm = New Resources.ResXResourceSet(My.Resources.langFile)
            Me.Text = rm.GetString("AssingTaskFrmLbl")
            LblTitle.Text = rm.GetString("AssingTaskFrmLbl")
            BtnClose.Text = rm.GetString("AppCloseBtn")
            BtnSearch.Text = rm.GetString("AppSearchBtn")
            BtnSelected.Text = rm.GetString("AppAssingTaskBtn")
            GrpTask.Text = rm.GetString("AssingTaskTaskGrp")
            LblOwner.Text = rm.GetString("AssingTaskTaskOwnerLbl")
            LblDepot.Text = rm.GetString("AssingTaskDepotLbl")
            LblId.Text = rm.GetString("AssingTaskIdLbl")
            LblTaskType.Text = rm.GetString("AssingTaskTaskTypeLbl")
            GrpUsers.Text = rm.GetString("AssingTaskUsersGrp")
            LblUser.Text = rm.GetString("AssingTaskUserLbl")
            ChkOnlyConnected.Text = rm.GetString("AssingTaskOnlyConnectedLbl")
            ChkAll.Text = rm.GetString("AssingTaskAllLbl")
            TabTaskType.Text = rm.GetString("AssingTaskTabTaskTypeLbl")
            TabTerminal.Text = rm.GetString("AssingTaskTabTaskTerminalLbl")
            TabUsers.Text = rm.GetString("AssingTaskTabTaskUsersLbl")
            GrpAssignTask.Text = rm.GetString("AssingTaskAssingGrp")
            ChkActiveTasks.Text = rm.GetString("AssingTaskActiveTasksLbl")
            LblAssingUser.Text = rm.GetString("AssingTaskAssingUserSelectedLbl")
            LblAssingTaskType.Text = rm.GetString("AssingTaskTaskTypeSelectedLbl")
            LblPathMenu.Text = rm.GetString("AssingTaskPathMenuLbl")

            TlsSelect.Text = rm.GetString("AssingTaskTlsSelectedLbl")
        End Using
    End Sub
#End Region

#Region "BackgroundWorker"
    ''' <summary>
    ''' Hides every generated column, then passes USR_NAME, TTT_NAME and QTY_TASKS with header text,
    ''' width and display positions 1 to 3 to ApplyCustomStyleDColumn. It also appends an image
    ''' column for the status icon. LOG_LOG_TYPE stays hidden but must exist, because the search
    ''' fills the image column from it.
    ''' </summary>
    Private Sub ApplyCustomStyleDG1()
        Dim CustomColor As System.Drawing.Color
        For Each col As DataGridViewColumn In DgvByTaskType.Columns
            col.Visible = False
        Next
        DgvByTaskType.ReadOnly = True
        DgvByTaskType.SelectionMode = DataGridViewSelectionMode.FullRowSelect

        Using rmLang = New Resources.ResXResourceSet(My.Resources.langFile)
            ApplyCustomStyleDColumn(DgvByTaskType, "USR_NAME", rmLang.GetString("ManageTaskByProcessUserLbl"), 120, 1, True, CustomColor)

            ApplyCustomStyleDColumn(DgvByTaskType, "TTT_NAME", rmLang.GetString("ManageTaskByProcessTaskTypeLbl"), 120, 2, True, CustomColor)

            ApplyCustomStyleDColumn(DgvByTaskType, "QTY_TASKS", rmLang.GetString("ManageTaskByProcessQtyTasksLbl"), 80, 3, True, CustomColor)

            ' The image column is added by hand and is not part of the bound list, so
            ' SearchDgvByTask writes an image into it for every row after each rebind.
            Dim ColumnImg = New DataGridViewImageColumn
            ColumnImg.HeaderText = rmLang.GetString("ManageTaskByProcessStatusLbl")
            ColumnImg.Name = "LOG_LOG_TYPE_IMG"
            ColumnImg.Width = 100
            ColumnImg.DisplayIndex = 4
            DgvByTaskType.Columns.Add(ColumnImg)
        End Using


    End Sub

    ''' <summary>
    ''' Same pattern as ApplyCustomStyleDG1 for DgvOnlyTerminal: only USR_NAME and TOTAL_QTY_TASKS
    ''' are shown, followed by the status image column at display position 3.
    ''' </summary>
    Private Sub ApplyCustomStyleDG2()
        For Each col As DataGridViewColumn In DgvOnlyTerminal.Columns
            col.Visible = False
        Next

        DgvOnlyTerminal.ReadOnly = True
        DgvOnlyTerminal.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        Dim CustomColor As System.Drawing.Color

        Using rmLang = New Resources.ResXResourceSet(My.Resources.langFile)
            ApplyCustomStyleDColumn(DgvOnlyTerminal, "USR_NAME", rmLang.GetString("ManageTaskByProcessUserLbl"), 120, 1, True, CustomColor)

            ApplyCustomStyleDColumn(DgvOnlyTerminal, "TOTAL_QTY_TASKS", rmLang.GetString("ManageTaskByProcessQtyTasksLbl"), 120, 2, True, CustomColor)

            Dim ColumnImg = New DataGridViewImageColumn
            ColumnImg.HeaderText = rmLang.GetString("ManageTaskByProcessStatusLbl")
            ColumnImg.Name = "LOG_LOG_TYPE_IMG"
            ColumnImg.Width = 100
            ColumnImg.DisplayIndex = 3
            DgvOnlyTerminal.Columns.Add(ColumnImg)
        End Using

    End Sub

    ''' <summary>
    ''' Same pattern for DgvAllUsersConnected, showing USR_NAME, USR_DESCRIPTION and QTY_TASKS plus
    ''' the status image column, whose display position is 6.
    ''' </summary>
    Private Sub ApplyCustomStyleDG3()

        For Each col As DataGridViewColumn In DgvAllUsersConnected.Columns
            col.Visible = False
        Next

        DgvAllUsersConnected.ReadOnly = True
        DgvAllUsersConnected.SelectionMode = DataGridViewSelectionMode.FullRowSelect

        Dim CustomColor As System.Drawing.Color

        Using rmLang = New Resources.ResXResourceSet(My.Resources.langFile)
            ApplyCustomStyleDColumn(DgvAllUsersConnected, "USR_NAME", rmLang.GetString("ManageTaskByProcessUserLbl"), 120, 1, True, CustomColor)

            ApplyCustomStyleDColumn(DgvAllUsersConnected, "USR_DESCRIPTION", rmLang.GetString("ManageTaskByProcessUesrDescriptionLbl"), 120, 2, True, CustomColor)

            ApplyCustomStyleDColumn(DgvAllUsersConnected, "QTY_TASKS", rmLang.GetString("ManageTaskByProcessQtyTasksLbl"), 80, 3, True, CustomColor)

            Dim ColumnImg = New DataGridViewImageColumn
            ColumnImg.HeaderText = rmLang.GetString("ManageTaskByProcessStatusLbl")
            ColumnImg.Name = "LOG_LOG_TYPE_IMG"
            ColumnImg.Width = 100
            ColumnImg.DisplayIndex = 6
            DgvAllUsersConnected.Columns.Add(ColumnImg)
        End Using

    End Sub

#Region "Variables BackgroundWorker"
    ''' <summary>
    ''' Drives the deferred grid setup; its completion handler is raised back on the thread that
    ''' started it, which is why that handler touches the grids directly.
    ''' </summary>
    Private WithEvents BackgroundWorker1 As New BackgroundWorker

#Region "Methods"
    Public Sub StartWorker1()
        ' RunWorkerAsync throws when the worker is already busy, so a second call while it runs
        ' returns here instead.
        If BackgroundWorker1.IsBusy Then Exit Sub
        BackgroundWorker1.RunWorkerAsync()
    End Sub

#End Region

    Private Sub BackgroundWorker1_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        Try
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Binding an empty List(Of T) makes each grid generate its columns from the element type's
    ''' properties. This lets the style methods and later searches find their named columns before
    ''' any data has been loaded.
    ''' </summary>
    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        Try
            DgvByTaskType.DataSource = New List(Of VRP_TMCONNECTED_USERS_VO2)
            ApplyCustomStyleDG1()

            DgvOnlyTerminal.DataSource = New List(Of VRP_TMCONNECTED_USERS_VO3)
            ApplyCustomStyleDG2()

            DgvAllUsersConnected.DataSource = New List(Of VRP_CONNECTED_USERS_VO2)
            ApplyCustomStyleDG3()

            LoadFlag = True
        Catch ex As Exception
            Debug.WriteLine(ex.Message)
        Finally
            ' Finally undoes the wait cursor and disabled search button set in
            ' AssingTaskForm_Load, even when the setup fails.
            Me.Cursor = Cursors.Default
            BtnSearch.Enabled = True
        End Try

    End Sub

#End Region

#End Region

#Region "Form Methods"

#Region "Load Form Methods"
    ''' <summary>
    ''' Fills the header: the task id comes from oTasks, the owner and depot names are looked up by
    ''' id through the service, and the task type caption comes from the resources. Any failure
    ''' resets the cursor and rethrows to the Load handler.
    ''' </summary>
    Private Sub LoadValuesForm()
        Try
            LblProcessIdValue.Text = oTasks.TSK_ID

            Dim o = ServiceInventory.TmtOwnersGetById(oTasks.TSK_OWNER_ID)
            LblOwnerValue.Text = o.OWN_NAME

            Dim d = ServiceInventory.TmtDepotById(oTasks.TSK_DEPOT_ID)
            LblDepotValue.Text = d.DPT_NAME

            Dim CapTaskType As String = String.Empty
            Using rm As New Resources.ResXResourceSet(My.Resources.langFile)

                ' TaskType is matched against the enum member names; for example "PK" selects
                ' TmtTaskTypesPKLbl. A value matching none of the six cases leaves the caption
                ' empty in all four labels below.
                Select Case TaskType
                    Case TaskTypes.IB.ToString
                        CapTaskType = rm.GetString("TmtTaskTypesIBLbl")
                    Case TaskTypes.PW.ToString
                        CapTaskType = rm.GetString("TmtTaskTypesPWLbl")
                    Case TaskTypes.PK.ToString
                        CapTaskType = rm.GetString("TmtTaskTypesPKLbl")
                    Case TaskTypes.PC.ToString
                        CapTaskType = rm.GetString("TmtTaskTypesPCLbl")
                    Case TaskTypes.PZ.ToString
                        CapTaskType = rm.GetString("TmtTaskTypesPZLbl")
                    Case TaskTypes.OB.ToString
                        CapTaskType = rm.GetString("TmtTaskTypesOBLbl")

                End Select

                LblTaskTypeVale.Text = CapTaskType
                ChkTaskType.Text = CapTaskType
                LblTaskTypeSelected.Text = CapTaskType
                ' The resource string is used as a format pattern with the caption as argument
                ' {0}, replacing the unformatted text set in SetResources.
                LblPathMenu.Text = String.Format(rm.GetString("AssingTaskPathMenuLbl"), CapTaskType)
            End Using
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Locks the form (wait cursor, search disabled) before starting the worker. The worker's
    ''' completion handler unlocks it, so the search button cannot be used before the grids have
    ''' their columns.
    ''' </summary>
    Private Sub AssingTaskForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Me.Cursor = Cursors.WaitCursor
            BtnSearch.Enabled = False

            ' Runs synchronously first; if it throws, the exception leaves Load before
            ' StartWorker1 runs.
            LoadValuesForm()
            StartWorker1()

            TxtUser.Focus()

        Catch ex As Exception
            Throw ex
        End Try
    End Sub
#End Region


    ''' <summary>
    ''' Reloads DgvByTaskType from TobProcessOrdersGetTaskType, the only one of the three searches
    ''' that also passes ChkAll.Checked and the form's TaskType. Errors are rethrown to Search or
    ''' SortDatagridView1, which show them.
    ''' </summary>
    Private Sub SearchDgvByTask()
        Try
            Dim UserName As String = Nothing
            ' In Visual Basic, comparing a String to Nothing with = treats Nothing as an empty
            ' string. An empty text box therefore leaves UserName as Nothing, while any typed text
            ' is passed as is.
            If Not TxtUser.Text = Nothing Then
                UserName = TxtUser.Text
            End If

            ' Empty unless ChkOnlyConnected is checked, in which case "I" is sent, the same value
            ' the row loop below compares LOG_LOG_TYPE against.
            Dim LogLogType As String = ""
            If ChkOnlyConnected.Checked Then
                LogLogType = "I"
            End If

            ' The current glyph is saved before the grid is rebound and written back afterwards,
            ' so the direction chosen by SortDatagridView1 is still shown once the new data
            ' arrives.
            Me.SortGlyphDirectionTaskType = Me.DgvByTaskType.Columns(Me.SelectedColumnIndex).HeaderCell.SortGlyphDirection
            Dim Columen As String = Me.DgvByTaskType.Columns(Me.SelectedColumnIndex).Name
            ' The image column holds no data value, so a sort on it is sent under LOG_LOG_TYPE.
            If Columen = "LOG_LOG_TYPE_IMG" Then
                Columen = "LOG_LOG_TYPE"
            End If
            ' The sort text is the column name, a space and the enum name. Before any header
            ' click, SelectedColumnIndex is 0 and its glyph is None, so the Else branch gives
            ' column 0's name plus " Descending". After one click on QTY_TASKS the glyph is
            ' Ascending and the text is "QTY_TASKS Ascending".
            If Me.DgvByTaskType.Columns(Me.SelectedColumnIndex).HeaderCell.SortGlyphDirection = SortOrder.Ascending Then
                Columen = Columen & " " & SortOrder.Ascending.ToString
            Else
                Columen = Columen & " " & SortOrder.Descending.ToString
            End If


            Me.DgvByTaskType.DataSource = ServiceInventory.TobProcessOrdersGetTaskType(ctx.Owner.OWN_ID, ctx.Depot.DPT_ID, Columen, UserName, LogLogType, ChkAll.Checked, Me.TaskType)

            Me.DgvByTaskType.Columns(Me.SelectedColumnIndex).HeaderCell.SortGlyphDirection = Me.SortGlyphDirectionTaskType

            ' Rows whose LOG_LOG_TYPE equals "I" get ImageList2 image 0 and all others get image
            ' 1. This has to follow the rebind, because the image column is not bound and starts
            ' empty for the new rows.
            For index = 0 To DgvByTaskType.Rows.Count - 1
                If DgvByTaskType.Rows(index).Cells("LOG_LOG_TYPE").Value = "I" Then
                    DgvByTaskType.Rows(index).Cells("LOG_LOG_TYPE_IMG").Value = ImageList2.Images(0)
                Else
                    DgvByTaskType.Rows(index).Cells("LOG_LOG_TYPE_IMG").Value = ImageList2.Images(1)
                End If
            Next

            Using RM = New System.Resources.ResXResourceSet(My.Resources.langFile)
                ' Row count text is the localised prefix directly followed by RowCount; with 12
                ' rows returned, the prefix is followed by 12.
                Me.TlsDgvTaskType.Text = RM.GetString("AppRowCountLbl") & Me.DgvByTaskType.RowCount
            End Using
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Same steps as SearchDgvByTask for DgvOnlyTerminal, with its own sort index and saved glyph.
    ''' It calls VrpTmConnectedUsersVo3GetOnlyTerminal, which gets no task type or ChkAll value.
    ''' </summary>
    Private Sub SearchDgvOnlyTerminal()
        Try
            Dim UserName As String = Nothing
            If Not TxtUser.Text = Nothing Then
                UserName = TxtUser.Text
            End If

            Dim LogLogType As String = ""
            If ChkOnlyConnected.Checked Then
                LogLogType = "I"
            End If

            Me.SortGlyphDirectionOnlyTerminal = Me.DgvOnlyTerminal.Columns(Me.SelectedColumnIndexOnlyTerminal).HeaderCell.SortGlyphDirection
            Dim Columen As String = Me.DgvOnlyTerminal.Columns(Me.SelectedColumnIndexOnlyTerminal).Name
            If Columen = "LOG_LOG_TYPE_IMG" Then
                Columen = "LOG_LOG_TYPE"
            End If
            If Me.DgvOnlyTerminal.Columns(Me.SelectedColumnIndexOnlyTerminal).HeaderCell.SortGlyphDirection = SortOrder.Ascending Then
                Columen = Columen & " " & SortOrder.Ascending.ToString
            Else
                Columen = Columen & " " & SortOrder.Descending.ToString
            End If


            Me.DgvOnlyTerminal.DataSource = ServiceInventory.VrpTmConnectedUsersVo3GetOnlyTerminal(ctx.Owner.OWN_ID, ctx.Depot.DPT_ID, Columen, UserName, LogLogType)

            Me.DgvOnlyTerminal.Columns(Me.SelectedColumnIndexOnlyTerminal).HeaderCell.SortGlyphDirection = Me.SortGlyphDirectionOnlyTerminal

            For index = 0 To DgvOnlyTerminal.Rows.Count - 1
                If DgvOnlyTerminal.Rows(index).Cells("LOG_LOG_TYPE").Value = "I" Then
                    DgvOnlyTerminal.Rows(index).Cells("LOG_LOG_TYPE_IMG").Value = ImageList2.Images(0)
                Else
                    DgvOnlyTerminal.Rows(index).Cells("LOG_LOG_TYPE_IMG").Value = ImageList2.Images(1)
                End If
            Next

            Using RM = New System.Resources.ResXResourceSet(My.Resources.langFile)
                Me.TlsDgvOnlyTerminal.Text = RM.GetString("AppRowCountLbl") & Me.DgvOnlyTerminal.RowCount
            End Using
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Same steps for DgvAllUsersConnected, with VrpConnectedUsersVo2GetAllUsers and the
    ''' SelectedColumnIndexConnected sort state.
    ''' </summary>
    Private Sub SearchDgvAllUserConnnected()
        Try
            Dim UserName As String = Nothing
            If Not TxtUser.Text = Nothing Then
                UserName = TxtUser.Text
            End If

            Dim LogLogType As String = ""
            If ChkOnlyConnected.Checked Then
                LogLogType = "I"
            End If

            Me.SortGlyphDirectionConnected = Me.DgvAllUsersConnected.Columns(Me.SelectedColumnIndexConnected).HeaderCell.SortGlyphDirection
            Dim Columen As String = Me.DgvAllUsersConnected.Columns(Me.SelectedColumnIndexConnected).Name
            If Columen = "LOG_LOG_TYPE_IMG" Then
                Columen = "LOG_LOG_TYPE"
            End If
            If Me.DgvAllUsersConnected.Columns(Me.SelectedColumnIndexConnected).HeaderCell.SortGlyphDirection = SortOrder.Ascending Then
                Columen = Columen & " " & SortOrder.Ascending.ToString
            Else
                Columen = Columen & " " & SortOrder.Descending.ToString
            End If


            Me.DgvAllUsersConnected.DataSource = ServiceInventory.VrpConnectedUsersVo2GetAllUsers(ctx.Owner.OWN_ID, ctx.Depot.DPT_ID, Columen, UserName, LogLogType)

            Me.DgvAllUsersConnected.Columns(Me.SelectedColumnIndexConnected).HeaderCell.SortGlyphDirection = Me.SortGlyphDirectionConnected

            For index = 0 To DgvAllUsersConnected.Rows.Count - 1
                If DgvAllUsersConnected.Rows(index).Cells("LOG_LOG_TYPE").Value = "I" Then
                    DgvAllUsersConnected.Rows(index).Cells("LOG_LOG_TYPE_IMG").Value = ImageList2.Images(0)
                Else
                    DgvAllUsersConnected.Rows(index).Cells("LOG_LOG_TYPE_IMG").Value = ImageList2.Images(1)
                End If
            Next
            Using RM = New System.Resources.ResXResourceSet(My.Resources.langFile)
                Me.TlsDgvUsersConnected.Text = RM.GetString("AppRowCountLbl") & Me.DgvAllUsersConnected.RowCount
            End Using

        Catch ex As Exception
            Throw
        End Try
    End Sub

#End Region

#Region "Search"

    ''' <summary>
    ''' Runs the three grid searches in a fixed order under a wait cursor with the search button
    ''' disabled. An exception in one search skips the ones after it and goes to
    ''' CCLControls.CCLUtilidades.ShowError; Finally restores the cursor and button either way.
    ''' </summary>
    Private Sub Search(Initialize As Boolean)
        Try
            Me.Cursor = Cursors.WaitCursor
            BtnSearch.Enabled = False

            SearchDgvByTask()
            SearchDgvOnlyTerminal()
            SearchDgvAllUserConnnected()

        Catch ex As Exception
            CCLControls.CCLUtilidades.ShowError(ex)
        Finally
            Me.Cursor = Cursors.Default
            BtnSearch.Enabled = True
        End Try
    End Sub

    Private Sub BtnSearch_Click(sender As Object, e As EventArgs) Handles BtnSearch.Click
        Search(True)
    End Sub
#End Region

#Region "DgvGoodsOwner ColumnHeaderMouseClick"
    Private Sub BtnClose_Click(sender As Object, e As EventArgs) Handles BtnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Sort state of DgvByTaskType: the column whose header was last clicked (0 until then) and the
    ''' glyph saved around each rebind. The other two grids keep the same pair in their own fields
    ''' further down.
    ''' </summary>
    Private SelectedColumnIndex As Integer = 0
    Private SortGlyphDirectionTaskType As SortOrder = SortOrder.None

    ''' <summary>
    ''' Shared header-click handler for the three grids. The grid name picks the branch, so each
    ''' click updates only that grid's sort fields and reruns only that grid's search.
    ''' </summary>
    Private Sub SortDatagridView1(ByRef DGV As DataGridView, sender As Object, e As DataGridViewCellMouseEventArgs)
        Try
            If DGV.Name = "DgvByTaskType" Then
                Me.SelectedColumnIndex = e.ColumnIndex
                ' A click on the image column is redirected to the hidden LOG_LOG_TYPE column. Its
                ' index is read from the grid's columns, so this works with no rows.
                If DGV.Columns(SelectedColumnIndex).Name = "LOG_LOG_TYPE_IMG" Then
                    SelectedColumnIndex = DGV.Columns("LOG_LOG_TYPE").Index
                    ' Ascending becomes Descending, and None or Descending becomes Ascending. The
                    ' first click on a column therefore sorts ascending, and each later click
                    ' flips it.
                    DGV.Columns(Me.SelectedColumnIndex).HeaderCell.SortGlyphDirection = IIf(DGV.Columns(Me.SelectedColumnIndex).HeaderCell.SortGlyphDirection = SortOrder.Ascending, SortOrder.Descending, SortOrder.Ascending)
                Else
                    DGV.Columns(Me.SelectedColumnIndex).HeaderCell.SortGlyphDirection = IIf(DGV.Columns(Me.SelectedColumnIndex).HeaderCell.SortGlyphDirection = SortOrder.Ascending, SortOrder.Descending, SortOrder.Ascending)
                End If
                Me.SearchDgvByTask()
            End If
            ' The three Ifs are independent, but a grid has a single name, so at most one branch
            ' runs per click.
            If DGV.Name = "DgvOnlyTerminal" Then
                Me.SelectedColumnIndexOnlyTerminal = e.ColumnIndex
                If DGV.Columns(SelectedColumnIndexOnlyTerminal).Name = "LOG_LOG_TYPE_IMG" Then
                    SelectedColumnIndexOnlyTerminal = DGV.Columns("LOG_LOG_TYPE").Index
                    DGV.Columns(Me.SelectedColumnIndexOnlyTerminal).HeaderCell.SortGlyphDirection = IIf(DGV.Columns(Me.SelectedColumnIndexOnlyTerminal).HeaderCell.SortGlyphDirection = SortOrder.Ascending, SortOrder.Descending, SortOrder.Ascending)
                Else
                    DGV.Columns(Me.SelectedColumnIndexOnlyTerminal).HeaderCell.SortGlyphDirection = IIf(DGV.Columns(Me.SelectedColumnIndexOnlyTerminal).HeaderCell.SortGlyphDirection = SortOrder.Ascending, SortOrder.Descending, SortOrder.Ascending)
                End If
                Me.SearchDgvOnlyTerminal()
            End If

            If DGV.Name = "DgvAllUsersConnected" Then
                Me.SelectedColumnIndexConnected = e.ColumnIndex
                If DGV.Columns(SelectedColumnIndexConnected).Name = "LOG_LOG_TYPE_IMG" Then
                    SelectedColumnIndexConnected = DGV.Columns("LOG_LOG_TYPE").Index
                    DGV.Columns(Me.SelectedColumnIndexConnected).HeaderCell.SortGlyphDirection = IIf(DGV.Columns(Me.SelectedColumnIndexConnected).HeaderCell.SortGlyphDirection = SortOrder.Ascending, SortOrder.Descending, SortOrder.Ascending)
                Else
                    DGV.Columns(Me.SelectedColumnIndexConnected).HeaderCell.SortGlyphDirection = IIf(DGV.Columns(Me.SelectedColumnIndexConnected).HeaderCell.SortGlyphDirection = SortOrder.Ascending, SortOrder.Descending, SortOrder.Ascending)
                End If
                Me.SearchDgvAllUserConnnected()
            End If
        Catch ex As Exception
            ' Errors from the rerun search are shown here instead of leaving the mouse event.
            CCLControls.CCLUtilidades.ShowError(ex)
        End Try
    End Sub

    Private Sub DgvByTaskType_ColumnHeaderMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DgvByTaskType.ColumnHeaderMouseClick
        Me.SortDatagridView1(Me.DgvByTaskType, sender, e)
    End Sub

    Private SelectedColumnIndexOnlyTerminal As Integer = 0
    Private SortGlyphDirectionOnlyTerminal As SortOrder = SortOrder.None
    Private Sub DgvOnlyTerminal_ColumnHeaderMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DgvOnlyTerminal.ColumnHeaderMouseClick
        Me.SortDatagridView1(Me.DgvOnlyTerminal, sender, e)
    End Sub

    Private SelectedColumnIndexConnected As Integer = 0
    Private SortGlyphDirectionConnected As SortOrder = SortOrder.None
    Private Sub DgvAllUsersConnected_ColumnHeaderMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DgvAllUsersConnected.ColumnHeaderMouseClick
        Me.SortDatagridView1(Me.DgvAllUsersConnected, sender, e)
    End Sub
#End Region

#Region "BtnSelected_Click Events"
    ''' <summary>
    ''' Returns True only when a user has been chosen, judged by LblUserSelected having text;
    ''' TlsSelect_Click sets that label together with oUser. Each failed check appends its message
    ''' and a line feed, and all messages appear together in one box.
    ''' </summary>
    Private Function ValidateForm() As Boolean
        Try
            Dim IsValid = True
            Dim sError As String = ""
            Using rm = New Resources.ResXResourceSet(My.Resources.langFile)
                If LblUserSelected.Text = "" Then
                    sError = sError & rm.GetString("AssingTaskUserSelectedAlert") & ControlChars.Lf
                    IsValid = False
                End If

                If Not IsValid Then
                    MessageBox.Show(sError,
                                    rm.GetString("AssingTaskMsgBoxNotValidAlert"),
                                    MessageBoxButtons.OK,
                                    MessageBoxIcon.Information,
                                    MessageBoxDefaultButton.Button1)
                End If
            End Using
            Return IsValid
        Catch ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' Assigns only after validation passes and the user answers Yes to the confirmation box.
    ''' ChkActiveTasks gives the "Y" or "N" flag. Either every passed row or the single oTasks is
    ''' sent to SpUserTaskChange with the chosen user and the context user name.
    ''' </summary>
    Private Sub BtnSelected_Click(sender As Object, e As EventArgs) Handles BtnSelected.Click
        Try
            If ValidateForm() Then
                Using RM = New System.Resources.ResXResourceSet(My.Resources.langFile)
                    If MessageBox.Show(
                        RM.GetString("AssingTaskAssingConfirmAlert"),
                        RM.GetString("AssingTaskAssinMsgBoxConfirmAlert"),
                        MessageBoxButtons.YesNo,
                        MessageBoxIcon.Question,
                        MessageBoxDefaultButton.Button1
                    ) = Windows.Forms.DialogResult.Yes Then
                        Me.Cursor = Cursors.WaitCursor
                        Dim IsActive As String = "N"
                        If ChkActiveTasks.Checked Then
                            IsActive = "Y"
                        End If
                        If Me._RowsSelected IsNot Nothing Then
                            ' Each row's TSK_ID cell is converted with CLng, so the caller's grid
                            ' must have a TSK_ID column with numeric values. Three rows make three
                            ' separate service calls; a failure part way through leaves the
                            ' earlier calls done and jumps to the Catch.
                            For I = 0 To Me._RowsSelected.Count - 1
                                ServiceInventory.SpUserTaskChange(ctx.Owner.OWN_ID, ctx.Depot.DPT_ID, CLng(Me._RowsSelected(I).Cells("TSK_ID").Value), TaskType, IsActive, oUser.USR_ID, ctx.UserName)
                            Next

                        Else
                            ServiceInventory.SpUserTaskChange(ctx.Owner.OWN_ID, ctx.Depot.DPT_ID, oTasks.TSK_ID, TaskType, IsActive, oUser.USR_ID, ctx.UserName)
                        End If

                        Dim Msg As String
                        If ChkActiveTasks.Checked Then
                            ' The result text is formatted with oTasks.TSK_ID as {0} and the user
                            ' name as {1}, using the active variant when ChkActiveTasks is
                            ' checked.
                            Msg = String.Format(RM.GetString("AssingTaskAssingDoItAndActiveAlert"), oTasks.TSK_ID, oUser.USR_NAME)
                        Else
                            Msg = String.Format(RM.GetString("AssingTaskAssingDoItAlert"), oTasks.TSK_ID, oUser.USR_NAME)
                        End If
                        MessageBox.Show(Msg,
                                        RM.GetString("TinPackingSlipMsgBoxConfirmAlert"),
                                            MessageBoxButtons.OK, MessageBoxIcon.Information,
                                            MessageBoxDefaultButton.Button1)
                        ' On a form shown with ShowDialog, setting DialogResult closes it and
                        ' returns OK to the caller; this line is reached only after every service
                        ' call has returned.
                        Me.DialogResult = Windows.Forms.DialogResult.OK
                    End If
                End Using
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message,
                               Util.GetResxMessage("AppMsgBoxAlertTitle"),
                               MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub
#End Region

#Region "ContextMenuStrip1"

    ''' <summary>
    ''' Bound item of the selected row of the grid the context menu was opened on, stored by
    ''' ContextMenuStrip1_Opening. Its runtime type tells GetUser which grid to read.
    ''' </summary>
    Private LogInOut As Object = Nothing

    ''' <summary>
    ''' Clears oUser, then picks the grid from the row type held in LogInOut and reads that grid's
    ''' first selected row. It copies USR_ID and USR_NAME into a new TSC_USERS. Returns Nothing when
    ''' LogInOut is none of the three types or that grid has no selection.
    ''' </summary>
    Private Function GetUser(sender As Object) As TSC_USERS

        Me.oUser = Nothing
        'Con esto se obtiene el usuario del tipo que se haya presionado
        If TypeOf LogInOut Is VRP_TMCONNECTED_USERS_VO2 Then
            If Me.DgvByTaskType.SelectedRows.Count = 0 Then
                Return Nothing
            End If
            ' The row is read again from the grid rather than from LogInOut, so a selection change
            ' after the menu opened yields that grid's newly selected row.
            Dim v As VRP_TMCONNECTED_USERS_VO2 = Me.DgvByTaskType.SelectedRows(0).DataBoundItem
            Me.oUser = New TSC_USERS()
            Me.oUser.USR_ID = v.USR_ID
            Me.oUser.USR_NAME = v.USR_NAME
        ElseIf TypeOf LogInOut Is VRP_TMCONNECTED_USERS_VO3 Then
            If Me.DgvOnlyTerminal.SelectedRows.Count = 0 Then
                Return Nothing
            End If
            Dim v As VRP_TMCONNECTED_USERS_VO3 = Me.DgvOnlyTerminal.SelectedRows(0).DataBoundItem
            Me.oUser = New TSC_USERS()
            Me.oUser.USR_ID = v.USR_ID
            Me.oUser.USR_NAME = v.USR_NAME
        ElseIf TypeOf LogInOut Is VRP_CONNECTED_USERS_VO2 Then
            If Me.DgvAllUsersConnected.SelectedRows.Count = 0 Then
                Return Nothing
            End If
            Dim v As VRP_CONNECTED_USERS_VO2 = Me.DgvAllUsersConnected.SelectedRows(0).DataBoundItem
            Me.oUser = New TSC_USERS()
            Me.oUser.USR_ID = v.USR_ID
            Me.oUser.USR_NAME = v.USR_NAME
        Else
            Return Nothing
        End If
        Return Me.oUser
    End Function

    ''' <summary>
    ''' Menu item handler: shows the chosen user's name in LblUserSelected, which is the text
    ''' ValidateForm checks before any assignment.
    ''' </summary>
    Private Sub TlsSelect_Click(sender As Object, e As EventArgs) Handles TlsSelect.Click
        Try
            oUser = GetUser(sender)
            If Not oUser Is Nothing Then

                Using RM = New System.Resources.ResXResourceSet(My.Resources.langFile)
                    Me.Cursor = Cursors.WaitCursor
                    Me.LblUserSelected.Text = oUser.USR_NAME
                    Me.Cursor = Cursors.Default
                End Using
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message,
                               Util.GetResxMessage("AppMsgBoxAlertTitle"),
                               MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub
#End Region

#Region "keyValidates"

    Private Sub TxtUser_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtUser.KeyUp
        ' 13 is the Enter key code, so pressing Enter in the user box runs the same search as the
        ' button.
        If e.KeyValue = 13 Then
            Search(True)
        End If
    End Sub
#End Region

#Region "Events"
    ''' <summary>
    ''' Runs before the menu shows. It cancels the menu when the grid it was opened on has no
    ''' selected row; otherwise it stores that row's bound item in LogInOut for GetUser.
    ''' </summary>
    Private Sub ContextMenuStrip1_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip1.Opening
        Dim ContextMenuStrip As ContextMenuStrip = CType(sender, ContextMenuStrip)
        ' SourceControl is the control the menu was opened on; its Name picks the branch below.
        Dim DataGridView As DataGridView = ContextMenuStrip.SourceControl
        Dim GridName As String = DataGridView.Name

        If GridName = "DgvByTaskType" Then
            If Me.DgvByTaskType.SelectedRows.Count = 0 Then
                e.Cancel = True
                Exit Sub
            End If
            ' The index from SelectedRows(0) fetches the same row through Rows, and its
            ' DataBoundItem is the object from the list the last search bound.
            Me.LogInOut = Me.DgvByTaskType.Rows(Me.DgvByTaskType.SelectedRows(0).Index).DataBoundItem
        ElseIf GridName = "DgvOnlyTerminal" Then
            If Me.DgvOnlyTerminal.SelectedRows.Count = 0 Then
                e.Cancel = True
                Exit Sub
            End If
            Me.LogInOut = Me.DgvOnlyTerminal.Rows(Me.DgvOnlyTerminal.SelectedRows(0).Index).DataBoundItem
        ElseIf GridName = "DgvAllUsersConnected" Then
            If Me.DgvAllUsersConnected.SelectedRows.Count = 0 Then
                e.Cancel = True
                Exit Sub
            End If
            Me.LogInOut = Me.DgvAllUsersConnected.Rows(Me.DgvAllUsersConnected.SelectedRows(0).Index).DataBoundItem
        End If
    End Sub
#End Region


End Class
