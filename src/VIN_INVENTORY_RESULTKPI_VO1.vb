''' <summary>
''' One figure of an inventory's result: the series name and its value.
''' </summary>
Public Class VIN_INVENTORY_RESULTKPI_VO1
    Public Property INVT_ID As Long
    Public Property KPI_SERIE As String
    Public Property KPI_VALUE As Decimal
End Class
