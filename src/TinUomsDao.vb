Public Class TinUomsDao
    Private Context As InventoryContext

    Public Sub New(Context As InventoryContext)
        Me.Context = Context
    End Sub

    ''' <summary>
    ''' Units of measure for a combo box, by description.
    ''' </summary>
    Public Function GetCList() As List(Of TIN_UOMS)
        Try
            Dim q = From o In Context.TIN_UOMS
                    Where o.UOM_DELETED = "N"
                    Order By o.UOM_DESCRIPTION
                    Select o
            Return q.ToList
        Catch ex As Exception
            Throw
        End Try
    End Function

End Class
