Public Class TmtCitiesDao
    Private Context As InventoryContext

    Public Sub New(Context As InventoryContext)
        Me.Context = Context
    End Sub

    ''' <summary>
    ''' Cities that have at least one plant in the given state, by name. State Nothing takes
    ''' plants in any state.
    ''' </summary>
    Public Function GetListOnPlants(State As String) As List(Of TMT_CITIES)
        Try
            ' The join gives one row per plant. The context hands back the same city object for
            ' each of them, so Distinct keeps every city once, in name order.
            Dim q = From c In Context.TMT_CITIES
                    Join p In Context.TMT_PLANTS On c.CIT_ID Equals p.PLT_CITY_ID
                    Where c.CIT_DELETED = "N" AndAlso p.PLT_DELETED = "N" AndAlso
                    (p.PLT_STATE = State Or State = Nothing)
                    Order By c.CIT_NAME
                    Select c
            Return q.ToList.Distinct.ToList
        Catch ex As Exception
            Throw
        End Try
    End Function

End Class
