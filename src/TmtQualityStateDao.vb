Public Class TmtQualityStateDao
    Private Context As InventoryContext

    Public Sub New(Context As InventoryContext)
        Me.Context = Context
    End Sub

    ''' <summary>
    ''' Quality states of the owner for a combo box. The view has no depot column, so DepotId
    ''' does not filter.
    ''' </summary>
    Public Function GetListCmb(OwnerId As Long, DepotId As Long) As List(Of VMT_QUALITY_STATES_VO1)
        Try
            Dim q = From o In Context.VMT_QUALITY_STATES_VO1
                    Where o.QST_OWNER_ID = OwnerId
                    Order By o.QST_NAME
                    Select o
            Return q.ToList
        Catch ex As Exception
            Throw
        End Try
    End Function

End Class
