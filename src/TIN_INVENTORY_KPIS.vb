' Holds one inventory KPI definition as settable properties with no logic. It stores query text,
' chart settings, image bytes, an ordering number and audit fields.
Imports System

Public Class TIN_INVENTORY_KPIS
    Public Property IKPI_ID As Long
    Public Property IKPI_CODE As String
    Public Property IKPI_NAME As String
    Public Property IKPI_DESCRIPTION As String
    Public Property IKPI_SQL_BASE As String
    Public Property IKPI_SQL_GROUP As String
    ''' <summary>
    ''' Assigning this property stores the array reference, so the caller and this object share one
    ''' array.
    ''' </summary>
    Public Property IKPI_IMAGE As Byte()
    Public Property IKPI_EQ As String
    Public Property IKPI_CHART_TYPE As String
    Public Property IKPI_SEQUENCE As Long
    Public Property IKPI_CREATED_BY As String
    Public Property IKPI_CREATED_ON As Date
    Public Property IKPI_MODIFIED_BY As String
    Public Property IKPI_MODIFIED_ON As Date
    Public Property IKPI_VERSION As Long
    Public Property IKPI_DELETED As String

End Class
