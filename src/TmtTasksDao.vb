Imports System.Data.Entity.Core.Objects

''' <summary>
''' Task maintenance. Every change runs a PK_MAINTENANCE procedure that reports "EXIT_SUCCESS" or
''' an error text in p_msg; the Vld functions only ask whether the change is allowed.
''' </summary>
Public Class TmtTasksDao
    Private Context As InventoryContext

    Public Sub New(Context As InventoryContext)
        Me.Context = Context
    End Sub

    ''' <summary>
    ''' Raises the error text the procedure gave in p_msg unless it is EXIT_SUCCESS.
    ''' </summary>
    Private Shared Sub ThrowIfFailed(p_msg As ObjectParameter)
        If p_msg.Value <> "EXIT_SUCCESS" Then
            Throw New Exception(p_msg.Value)
        End If
    End Sub

    ''' <summary>
    ''' Assigns the task to UserId (Nothing leaves it unassigned) on the tracked entity. The
    ''' caller saves the context.
    ''' </summary>
    Public Sub UpdateUser(ByRef TaskId As Long, UserId As Long?, UName As String)
        Try
            Dim o As TMT_TASKS = Context.TMT_TASKS.Find(TaskId)
            o.TSK_USER_ID = UserId
            o.TSK_MODIFIED_BY = UName
            o.TSK_MODIFIED_ON = DateTime.Now
            o.TSK_VERSION += 1
        Catch ex As Exception
            Throw
        End Try
    End Sub

    Public Function SpTasksEnableVld(TaskId As Long) As Boolean
        Try
            Dim p_msg As New ObjectParameter("p_msg", "")
            Context.PK_MAINTENANCE_SP_TASKS_ENABLE_VLD(TaskId, p_msg)
            ' Any other message is the reason the task cannot be enabled.
            Return p_msg.Value = "EXIT_SUCCESS"
        Catch ex As Exception
            Throw
        End Try
    End Function

    Public Sub SpTasksEnable(TaskId As Long, User As String)
        Try
            Dim p_msg As New ObjectParameter("p_msg", "")
            Context.PK_MAINTENANCE_SP_TASKS_ENABLE(TaskId, User, p_msg)
            ThrowIfFailed(p_msg)
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>TaskIds is a comma list, for example "12,15,20".</summary>
    Public Sub SpTasksEnableAll(TaskIds As String, User As String)
        Try
            Dim p_msg As New ObjectParameter("p_msg", "")
            Context.PK_MAINTENANCE_SP_TASKS_ENABLE_ALL(TaskIds, User, p_msg)
            ThrowIfFailed(p_msg)
        Catch ex As Exception
            Throw
        End Try
    End Sub

    Public Function SpTasksCompleteVld(TaskId As Long) As Boolean
        Try
            Dim p_msg As New ObjectParameter("p_msg", "")
            Context.PK_MAINTENANCE_SP_TASKS_COMPLETE_VLD(TaskId, p_msg)
            Return p_msg.Value = "EXIT_SUCCESS"
        Catch ex As Exception
            Throw
        End Try
    End Function

    Public Sub SpTasksComplete(TaskId As Long, User As String)
        Try
            Dim p_msg As New ObjectParameter("p_msg", "")
            Context.PK_MAINTENANCE_SP_TASKS_COMPLETE(TaskId, User, p_msg)
            ThrowIfFailed(p_msg)
        Catch ex As Exception
            Throw
        End Try
    End Sub

    Public Function SpTasksCancelVld(TaskId As Long) As Boolean
        Try
            Dim p_msg As New ObjectParameter("p_msg", "")
            Context.PK_MAINTENANCE_SP_TASKS_CANCEL_VLD(TaskId, p_msg)
            Return p_msg.Value = "EXIT_SUCCESS"
        Catch ex As Exception
            Throw
        End Try
    End Function

    Public Sub SpTasksCancel(TaskId As Long, User As String)
        Try
            Dim p_msg As New ObjectParameter("p_msg", "")
            Context.PK_MAINTENANCE_SP_TASKS_CANCEL(TaskId, User, p_msg)
            ThrowIfFailed(p_msg)
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>TaskIds is a comma list, for example "12,15,20".</summary>
    Public Sub SpTasksCancelAll(TaskIds As String, User As String)
        Try
            Dim p_msg As New ObjectParameter("p_msg", "")
            Context.PK_MAINTENANCE_SP_TASKS_CANCEL_ALL(TaskIds, User, p_msg)
            ThrowIfFailed(p_msg)
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Gives the user the task type TaskType of the owner and depot for TaskId. EnabledTasks
    ''' "Y" or "N" says whether the user's tasks of that type are enabled.
    ''' </summary>
    Public Sub SpUserTaskChange(OwnerId As Long, DepotId As Long, TaskId As Long, TaskType As String, EnabledTasks As String, UserId As Long, UName As String)
        Try
            Dim p_msg As New ObjectParameter("p_msg", "")
            ' The procedure takes the owner and the task as text.
            Context.PK_MAINTENANCE_SP_USER_TASK_CHANGE(OwnerId.ToString, DepotId, TaskId.ToString, TaskType, EnabledTasks, UserId, UName, p_msg)
            ThrowIfFailed(p_msg)
        Catch ex As Exception
            Throw
        End Try
    End Sub

    Public Function SpTasksPriorityChangeVld(TaskId As Long, Value As Long) As Boolean
        Try
            Dim p_msg As New ObjectParameter("p_msg", "")
            Context.PK_MAINTENANCE_SP_TASKSPRIORITY_CHANGE_VLD(TaskId, Value, p_msg)
            Return p_msg.Value = "EXIT_SUCCESS"
        Catch ex As Exception
            Throw
        End Try
    End Function

    Public Sub SpTasksPriorityChange(TaskId As Long, Value As Long, User As String)
        Try
            Dim p_msg As New ObjectParameter("p_msg", "")
            Context.PK_MAINTENANCE_SP_TASKSPRIORITY_CHANGE(TaskId, Value, User, p_msg)
            ThrowIfFailed(p_msg)
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>TaskIds is a comma list; every task gets the priority Value.</summary>
    Public Sub SpTasksPriorityChange_All(TaskIds As String, Value As Long, User As String)
        Try
            Dim p_msg As New ObjectParameter("p_msg", "")
            Context.PK_MAINTENANCE_SP_TASKSPRIORITY_CHANGE_ALL(TaskIds, Value, User, p_msg)
            ThrowIfFailed(p_msg)
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Creates counting tasks of the inventory for count number p_count over the locations
    ''' matching p_locations ("lanes;column;P/I;height;depth").
    ''' </summary>
    Public Sub sp_invt_tasks_create2(p_inventory_id As Long, p_locations As String, p_count As Long, p_user As String)
        Try
            Dim p_msg As New ObjectParameter("p_msg", "")
            Context.PK_INVT_INVENTORIES_SP_INVT_TASKS_CREATE2(p_inventory_id, p_locations, p_count, p_user, p_msg)
            ThrowIfFailed(p_msg)
        Catch ex As Exception
            Throw
        End Try
    End Sub

End Class
