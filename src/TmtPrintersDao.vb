Public Class TmtPrintersDao
    Private Context As InventoryContext

    Public Sub New(Context As InventoryContext)
        Me.Context = Context
    End Sub

    ''' <summary>
    ''' The printer of the plant assigned to the user, the one marked default first. Returns
    ''' Nothing when the user has no printer in this plant.
    ''' </summary>
    Public Function GetByUser(PlantId As Long, UName As String) As TMT_PRINTERS
        Try
            Dim q = From p In Context.TMT_PRINTERS
                    Join pu In Context.TMT_PRINTER_USERS On p.PRT_ID Equals pu.PRM_PRINTER_ID
                    Join u In Context.TSC_USERS On pu.PRM_USER_ID Equals u.USR_ID
                    Where p.PRT_PLANT_ID = PlantId AndAlso u.USR_NAME = UName AndAlso
                    p.PRT_DELETED = "N" AndAlso pu.PRM_DELETED = "N"
                    Order By pu.PRM_DEFAULT Descending
                    Select p
            Return q.FirstOrDefault
        Catch ex As Exception
            Throw
        End Try
    End Function

End Class
