' Stand-in for the entity types of the maker's SWSecure sign-in service: the owner and depot that a
' SecurityContext keeps (the owner is also bound whole as a report data source).
Namespace SWSecure
    Public Class TMT_OWNERS
        Public Property OWN_ID As Long
        Public Property OWN_UID As String
        Public Property OWN_NAME As String
        Public Property OWN_STATE As String
        Public Property OWN_PCL As String
        Public Property OWN_EMAIL As String
        Public Property OWN_PHONE1 As String
        Public Property OWN_PHONE2 As String
        Public Property OWN_ADDRESS As String
        Public Property OWN_CONTACT As String
        Public Property OWN_CITY_ID As Long
        Public Property OWN_CREATED_BY As String
        Public Property OWN_CREATED_ON As Date
        Public Property OWN_MODIFIED_BY As String
        Public Property OWN_MODIFIED_ON As Date
        Public Property OWN_VERSION As Long
        Public Property OWN_DELETED As String
        Public Property OWN_CODE As String
        Public Property OWN_EAN13 As String
        Public Property OWN_LOGO As Byte()
    End Class

    Public Class TMT_DEPOTS
        Public Property DPT_ID As Long
        Public Property DPT_NAME As String
        Public Property DPT_PLANT_ID As Long
    End Class
End Namespace
