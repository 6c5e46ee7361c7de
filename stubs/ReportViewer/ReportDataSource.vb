' Stands in for the small types of Microsoft.Reporting.WinForms (the local-report viewer library)
' that the forms hand to a LocalReport: ReportDataSource, ReportParameter and Warning.
Namespace Microsoft.Reporting.WinForms

    ''' <summary>The rows of one data set of the report: a list of objects or a DataTable.</summary>
    Public NotInheritable Class ReportDataSource

        Public Sub New()
        End Sub

        Public Sub New(name As String, value As Object)
            Me.Name = name
            Me.Value = value
        End Sub

        ''' <summary>The name of the data set in the report definition, e.g. "DataSet1".</summary>
        Public Property Name As String
        Public Property Value As Object

    End Class

    Public NotInheritable Class ReportParameter

        Public Sub New(name As String, value As String)
            Me.Name = name
            Me.Value = value
        End Sub

        Friend ReadOnly Property Name As String
        Friend ReadOnly Property Value As String

    End Class

    ''' <summary>Something the report could not show as it asked, e.g. an external image that is missing.</summary>
    Public NotInheritable Class Warning

        Friend Sub New(message As String)
            Me.Message = message
        End Sub

        Public ReadOnly Property Message As String

    End Class

End Namespace
