' Stand-in for DatagridControlDataSet of the maker's grid control library (CCLControls), which
' can't be had: the data set behind a CCLDatagridControl. Its table Datos holds the rows the grid
' shows (CCLDatos.Datos); the selected rows are handed to the forms as a DatosDataTable too.
Public Class DatagridControlDataSet
    Inherits DataSet

    Private _datos As DatosDataTable

    Public Sub New()
        DataSetName = "DatagridControlDataSet"
        _datos = New DatosDataTable()
        Tables.Add(_datos)
    End Sub

    ''' <summary>The rows the grid holds now.</summary>
    Public ReadOnly Property Datos As DatosDataTable
        Get
            Return _datos
        End Get
    End Property

    ''' <summary>Puts a freshly loaded table in place of the current one.</summary>
    Friend Sub ReemplazarDatos(nueva As DatosDataTable)
        Tables.Remove(_datos)
        nueva.TableName = "Datos"
        Tables.Add(nueva)
        _datos = nueva
    End Sub

    ''' <summary>A table of grid rows; its columns are those of the data the grid was
    ''' given.</summary>
    Public Class DatosDataTable
        Inherits DataTable

        Public Sub New()
            MyBase.New("Datos")
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return Rows.Count
            End Get
        End Property

        Protected Overrides Function CreateInstance() As DataTable
            Return New DatosDataTable()
        End Function
    End Class

End Class
