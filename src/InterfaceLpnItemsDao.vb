' Runs the database import procedures for LPN transfer, LPN relocation, LPN settings and item
' pricing, and reads back the loader log rows written under a process id. A caller gets the id
' from GetUID, passes it with a user name to one Execute method, and can then query the log with
' the same id. Each Execute method treats any status other than EXIT_SUCCESS as failure and raises
' that status text as an exception. On success it copies the procedure's read and inserted row
' counts into the caller's ByRef arguments.
Imports System.Data.Entity.Core.Objects
Public Class InterfaceLpnItemsDao
    ''' <summary>
    ''' Supplied by the caller through the constructor and used by every method; this class never
    ''' disposes it.
    ''' </summary>
    Private Context As InventoryContext

    Public Sub New(ByVal Context As InventoryContext)
        Me.Context = Context
    End Sub

    Public Function GetUID() As Long
        Try
            ' The value comes from the TMT_LOADER_PROCESS_SEQ sequence and is the id the Execute
            ' methods take as Uid and the log query filters on.
            GetUID = Util.GetSequence("TMT_LOADER_PROCESS_SEQ", Context)
        Catch ex As Exception
            Throw
        End Try
    End Function

    Public Sub ExecuteImportLpnTransfer(ByVal Uid As Decimal, ByVal UName As String, ByRef InsertedRows As Integer, ByRef ReadRows As Integer)
        Try
            ' The empty-string initial values make the three output parameters String-typed; the
            ' procedure fills in their Value during the call.
            Dim p_msg As New ObjectParameter("p_msg", "")
            Dim p_inserted_rows As New ObjectParameter("p_inserted_rows", "")
            Dim p_rows_read As New ObjectParameter("p_rows_read", "")
            Context.PK_INVENTORY_SP_LPN_TRANSFER_IMPORT_WIZARD(Uid, UName, p_msg, p_inserted_rows, p_rows_read)
            ' Only the exact text EXIT_SUCCESS counts as success; any other status becomes the
            ' exception message, and neither count is copied.
            If p_msg.Value <> "EXIT_SUCCESS" Then
                Throw New Exception(p_msg.Value)
            Else
                ' A count that comes back as Nothing or DBNull leaves the caller's ByRef argument
                ' at whatever value it held before the call; any other value is converted to
                ' Integer on assignment.
                If p_rows_read.Value IsNot Nothing Then
                    If p_rows_read.Value IsNot DBNull.Value Then
                        ReadRows = p_rows_read.Value
                    End If
                End If
                If p_inserted_rows.Value IsNot Nothing Then
                    If p_inserted_rows.Value IsNot DBNull.Value Then
                        InsertedRows = p_inserted_rows.Value
                    End If
                End If

            End If
        Catch ex As Exception
            Throw
        End Try
    End Sub

    Public Sub ExecuteImportLpnRelocate(ByVal Uid As Decimal, ByVal UName As String, ByRef InsertedRows As Integer, ByRef ReadRows As Integer)
        Try
            Dim p_msg As New ObjectParameter("p_msg", "")
            Dim p_inserted_rows As New ObjectParameter("p_inserted_rows", "")
            Dim p_rows_read As New ObjectParameter("p_rows_read", "")
            ' Same status check and count handling as ExecuteImportLpnTransfer, against the
            ' relocate procedure.
            Context.PK_INVT_MAIN_SP_LPN_RELOCATE_IMPORT_WIZARD(Uid, UName, p_msg, p_inserted_rows, p_rows_read)

            If p_msg.Value <> "EXIT_SUCCESS" Then
                Throw New Exception(p_msg.Value)
            Else
                If p_rows_read.Value IsNot Nothing Then
                    If p_rows_read.Value IsNot DBNull.Value Then
                        ReadRows = p_rows_read.Value
                    End If
                End If
                If p_inserted_rows.Value IsNot Nothing Then
                    If p_inserted_rows.Value IsNot DBNull.Value Then
                        InsertedRows = p_inserted_rows.Value
                    End If
                End If

            End If
        Catch ex As Exception
            Throw
        End Try
    End Sub

    Public Sub ExecuteImportLpnSettings(ByVal Uid As Decimal, ByVal p_LpnSettingId As Decimal, ByVal UName As String, ByRef InsertedRows As Integer, ByRef ReadRows As Integer)
        Try
            Dim p_msg As New ObjectParameter("p_msg", "")
            Dim p_inserted_rows As New ObjectParameter("p_inserted_rows", "")
            Dim p_rows_read As New ObjectParameter("p_rows_read", "")
            ' The LPN setting id goes to the procedure between the process id and the user name.
            Context.PK_INVT_MAIN_SP_LPN_SETTING_IMPORT_WIZARD(Uid, p_LpnSettingId, UName, p_msg, p_inserted_rows, p_rows_read)

            If p_msg.Value <> "EXIT_SUCCESS" Then
                Throw New Exception(p_msg.Value)
            Else
                If p_rows_read.Value IsNot Nothing Then
                    If p_rows_read.Value IsNot DBNull.Value Then
                        ReadRows = p_rows_read.Value
                    End If
                End If
                If p_inserted_rows.Value IsNot Nothing Then
                    If p_inserted_rows.Value IsNot DBNull.Value Then
                        InsertedRows = p_inserted_rows.Value
                    End If
                End If

            End If
        Catch ex As Exception
            Throw
        End Try
    End Sub

    Public Sub ExecuteImportItemPricing(ByVal Uid As Decimal, ByVal p_LpnSettingId As Decimal, ByVal UName As String, ByRef InsertedRows As Integer, ByRef ReadRows As Integer)
        Try
            Dim p_msg As New ObjectParameter("p_msg", "")
            Dim p_inserted_rows As New ObjectParameter("p_inserted_rows", "")
            Dim p_rows_read As New ObjectParameter("p_rows_read", "")
            ' Convert.ToInt32 rounds a Decimal to the nearest integer, with ties going to the even
            ' number, so 2.5 becomes 2 and 3.5 becomes 4; a value outside the Int32 range throws
            ' an OverflowException before the procedure runs.
            Context.PK_INVT_MAIN_SP_ITEM_PRICING_IMPORT_WIZARD(Convert.ToInt32(Uid), Convert.ToInt32(p_LpnSettingId), UName, p_msg, p_inserted_rows, p_rows_read)

            If p_msg.Value <> "EXIT_SUCCESS" Then
                Throw New Exception(p_msg.Value)
            Else
                If p_rows_read.Value IsNot Nothing Then
                    If p_rows_read.Value IsNot DBNull.Value Then
                        ReadRows = p_rows_read.Value
                    End If
                End If
                If p_inserted_rows.Value IsNot Nothing Then
                    If p_inserted_rows.Value IsNot DBNull.Value Then
                        InsertedRows = p_inserted_rows.Value
                    End If
                End If

            End If
        Catch ex As Exception
            Throw
        End Try
    End Sub

    Public Function GetLogImportLpnTransfer(ByVal Uid As Decimal, ByVal UName As String) As List(Of VMT_LOADER_LOG_VO1)
        GetLogImportLpnTransfer = Nothing
        Try
            ' ToList runs the query at once. Rows are sorted highest ILDRG_LINE first, and an id
            ' with no log rows yields an empty list rather than Nothing.
            GetLogImportLpnTransfer = (From o In Context.VMT_LOADER_LOG_VO1
                                       Where o.ILDRG_PROCESS_ID = Uid
                                       Select o
                                      Order By o.ILDRG_LINE Descending).ToList()
        Catch ex As Exception
            Throw
        End Try

    End Function


End Class
