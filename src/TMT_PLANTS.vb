' Holds one plant record as plain auto-properties with contact fields, audit stamps, a version
' counter and a deleted marker, plus a city reference and empty HashSet collections of depots and
' printers that are ready to add to.
Imports System.Collections.Generic

Public Class TMT_PLANTS
    Public Property PLT_ID As Long
    Public Property PLT_CODE As String
    Public Property PLT_NAME As String
    Public Property PLT_CONTACT As String
    ''' <summary>
    ''' Not kept in step with TMT_CITIES by this class.
    ''' </summary>
    Public Property PLT_CITY_ID As Long
    Public Property PLT_ADDRESS As String
    Public Property PLT_PHONE1 As String
    Public Property PLT_PHONE2 As String
    Public Property PLT_EMAIL As String
    Public Property PLT_STATE As String
    Public Property PLT_CREATED_BY As String
    Public Property PLT_CREATED_ON As Date
    Public Property PLT_MODIFIED_BY As String
    Public Property PLT_MODIFIED_ON As Date
    Public Property PLT_VERSION As Long
    Public Property PLT_DELETED As String

    Public Overridable Property TMT_CITIES As TMT_CITIES

    Public Overridable Property TMT_DEPOTS As ICollection(Of TMT_DEPOTS) = New HashSet(Of TMT_DEPOTS)

    Public Overridable Property TMT_PRINTERS As ICollection(Of TMT_PRINTERS) = New HashSet(Of TMT_PRINTERS)

End Class
