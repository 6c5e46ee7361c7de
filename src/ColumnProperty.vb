''' <summary>
''' Settings of one grid column that the import wizards' step 2 hands on with its table
''' (GetParametros): the column's label.
''' </summary>
Public Class ColumnProperty
    Public Property ColumnLabel As String

    ''' <summary>
    ''' Takes over the settings of another column property.
    ''' </summary>
    Public Sub Update(ByVal other As ColumnProperty)
        ColumnLabel = other.ColumnLabel
    End Sub
End Class
