' Runs the replenish-location import procedure under a process id drawn from the loader process
' sequence, then reads the loader log for that id. The sequence is GetUID, then
' ExecuteImportReplenishLabels, then GetLogImportLpnTransfer, the same as in InterfaceLpnItemsDao.
Imports System.Data.Entity.Core.Objects
Public Class InterfaceReplenishLabelsDao
    Private Context As InventoryContext

    Public Sub New(ByVal Context As InventoryContext)
        Me.Context = Context
    End Sub

    Public Function GetUID() As Long
        Try
            GetUID = Util.GetSequence("TMT_LOADER_PROCESS_SEQ", Context)
        Catch ex As Exception
            Throw
        End Try
    End Function

    Public Sub ExecuteImportReplenishLabels(ByVal Uid As Decimal, ByVal UName As String, ByRef InsertedRows As Integer, ByRef ReadRows As Integer)
        Try
            Dim p_msg As New ObjectParameter("p_msg", "")
            Dim p_inserted_rows As New ObjectParameter("p_inserted_rows", "")
            Dim p_rows_read As New ObjectParameter("p_rows_read", "")
            ' On an EXIT_SUCCESS status the read and inserted counts are copied into the ByRef
            ' arguments, skipping any count that is Nothing or DBNull; any other status is thrown
            ' with its text.
            Context.PK_REPLENISH_SP_REPLENISH_LOC_IMPORT_WIZARD(Uid, UName, p_msg, p_inserted_rows, p_rows_read)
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
            ' Reads the same log view as InterfaceLpnItemsDao, filtered only by Uid, and returns
            ' the highest ILDRG_LINE first.
            GetLogImportLpnTransfer = (From o In Context.VMT_LOADER_LOG_VO1
                                       Where o.ILDRG_PROCESS_ID = Uid
                                       Select o
                                      Order By o.ILDRG_LINE Descending).ToList()
        Catch ex As Exception
            Throw
        End Try

    End Function


End Class
