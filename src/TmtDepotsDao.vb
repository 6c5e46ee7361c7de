''' <summary>
''' Reads depot records from the shared InventoryContext supplied to the constructor, either as a
''' name-sorted list of non-deleted depots optionally limited to one state, or as a single depot
''' looked up by id.
''' </summary>
Public Class TmtDepotsDao
    Private Context As InventoryContext

    Sub New(ByVal Context As InventoryContext)
        Me.Context = Context
    End Sub

    Public Function GetList(Optional ByVal State As String = Nothing) As List(Of TMT_DEPOTS)
        Try
            ' With State omitted, the state test passes for every row, so all non-deleted depots
            ' are returned, sorted by lower-cased name.
            Dim q = From o In Context.TMT_DEPOTS
                    Where o.DPT_DELETED = "N" AndAlso
                    (o.DPT_STATE = State Or State = Nothing)
                    Order By o.DPT_NAME.ToLower
            Return q.ToList
        Catch ex As Exception
            Throw ex
        End Try
    End Function


    Public Function GetById(ByVal DepotId As Long) As TMT_DEPOTS
        Try
            Dim q = From o In Context.TMT_DEPOTS
                    Where o.DPT_ID = DepotId
                    Select o
            ' Gives Nothing when no id matches; unlike GetList, rows marked deleted are not
            ' excluded here.
            Return q.FirstOrDefault
        Catch ex As Exception
            Throw
        End Try
    End Function

End Class
