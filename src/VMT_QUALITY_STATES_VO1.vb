''' <summary>
''' Classe view model
''' </summary>
Public Class VMT_QUALITY_STATES_VO1

    ''' <summary>
    ''' The ids are typed Decimal rather than Long, so they are 0 when unset and accept fractional
    ''' values.
    ''' </summary>
    Public Property QST_ID As Decimal
    Public Property QST_OWNER_ID As Decimal
    Public Property QST_CODE As String
    Public Property QST_NAME As String
    Public Property QST_QA_TYPE_CODE As String
    Public Property QST_ENABLED As String
    Public Property QA_STATE_TYPE_NAME As String

End Class
