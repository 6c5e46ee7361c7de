' Stand-in for the inner grid (CCLDatagridControl.CCLDataGridView) of the maker's grid control
' library (CCLControls), which can't be had: a DataGridView with the two extras the forms use,
' ColumnsCCL and Cargando, plus the Enter key that moves along the row, Ctrl+click selection and the
' progress-bar cells that the forms' progress columns show.
Public Class CCLDataGridView
    Inherits DataGridView

    ''' <summary>While True the grid is (re)loading or the form wants no edit events: the control
    ''' raises no validation or change events for edits made meanwhile.</summary>
    Public Property Cargando As Boolean

    ''' <summary>Enter moves to the next cell of the row (then to the next row) instead of down.</summary>
    Friend Property AvanzarConEnter As Boolean

    Public Function ColumnsCCL(index As Integer) As DataGridViewColumn
        Return Columns(index)
    End Function

    ''' <summary>The column of that name, matched without regard to case; Nothing if there is none.</summary>
    Public Function ColumnsCCL(name As String) As DataGridViewColumn
        For Each col As DataGridViewColumn In Columns
            If String.Equals(col.Name, name, StringComparison.OrdinalIgnoreCase) Then Return col
        Next
        Return Nothing
    End Function

    ''' <summary>Ctrl+click adds a row to the selection or takes it out. (Mono's grid toggles the
    ''' row twice and drops the rest of the selection, so the selection is put right here.)</summary>
    Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
        Dim celda As HitTestInfo = HitTest(e.X, e.Y)
        If e.Button <> MouseButtons.Left OrElse (ModifierKeys And Keys.Control) = 0 OrElse Not MultiSelect OrElse
           SelectionMode <> DataGridViewSelectionMode.FullRowSelect OrElse celda.Type <> DataGridViewHitTestType.Cell Then
            MyBase.OnMouseDown(e)
            Return
        End If
        Dim antes As New List(Of Integer)
        For Each fila As DataGridViewRow In SelectedRows
            antes.Add(fila.Index)
        Next
        Dim estaba As Boolean = Rows(celda.RowIndex).Selected
        MyBase.OnMouseDown(e)
        For Each i As Integer In antes
            Rows(i).Selected = True
        Next
        Rows(celda.RowIndex).Selected = Not estaba
    End Sub

    Protected Overrides Function ProcessDialogKey(keyData As Keys) As Boolean
        If AvanzarConEnter AndAlso (keyData And Keys.KeyCode) = Keys.Enter AndAlso (keyData And Keys.Modifiers) = Keys.None Then
            Return AvanzarCelda()
        End If
        Return MyBase.ProcessDialogKey(keyData)
    End Function

    Protected Overrides Function ProcessDataGridViewKey(e As KeyEventArgs) As Boolean
        If AvanzarConEnter AndAlso e.KeyCode = Keys.Enter AndAlso e.Modifiers = Keys.None Then
            Return AvanzarCelda()
        End If
        Return MyBase.ProcessDataGridViewKey(e)
    End Function

    Private Function AvanzarCelda() As Boolean
        If CurrentCell Is Nothing Then Return True
        If IsCurrentCellInEditMode AndAlso Not EndEdit() Then Return True
        Dim fila As Integer = CurrentCell.RowIndex
        Dim col As DataGridViewColumn = Columns.GetNextColumn(Columns(CurrentCell.ColumnIndex), DataGridViewElementStates.Visible, DataGridViewElementStates.None)
        If col Is Nothing Then
            Dim siguiente As Integer = Rows.GetNextRow(fila, DataGridViewElementStates.Visible)
            col = Columns.GetFirstColumn(DataGridViewElementStates.Visible)
            If siguiente < 0 OrElse col Is Nothing Then Return True
            fila = siguiente
        End If
        CurrentCell = Rows(fila).Cells(col.Index)
        Return True
    End Function

End Class

''' <summary>A column whose cells draw their value as a progress bar: a fraction (0.25) or, above
''' 1, a percentage (25).</summary>
Public Class CCLColumnaProgreso
    Inherits DataGridViewColumn

    Public Sub New()
        MyBase.New(New CCLCeldaProgreso())
        [ReadOnly] = True
    End Sub
End Class

Public Class CCLCeldaProgreso
    Inherits DataGridViewTextBoxCell

    Private Shared Function Fraccion(valor As Object) As Double
        If valor Is Nothing OrElse IsDBNull(valor) Then Return 0
        Dim d As Double
        If Not Double.TryParse(Convert.ToString(valor), d) Then Return 0
        If d > 1 Then d /= 100
        Return Math.Max(0, Math.Min(1, d))
    End Function

    Protected Overrides Function GetFormattedValue(value As Object, rowIndex As Integer, ByRef cellStyle As DataGridViewCellStyle,
                                                   valueTypeConverter As TypeConverter, formattedValueTypeConverter As TypeConverter,
                                                   context As DataGridViewDataErrorContexts) As Object
        If value Is Nothing OrElse IsDBNull(value) Then Return ""
        Return (Fraccion(value) * 100).ToString("0") & " %"
    End Function

    Protected Overrides Sub Paint(graphics As Graphics, clipBounds As Rectangle, cellBounds As Rectangle, rowIndex As Integer,
                                  cellState As DataGridViewElementStates, value As Object, formattedValue As Object, errorText As String,
                                  cellStyle As DataGridViewCellStyle, advancedBorderStyle As DataGridViewAdvancedBorderStyle,
                                  paintParts As DataGridViewPaintParts)
        ' Background and borders as usual, then the bar and the percentage over it.
        MyBase.Paint(graphics, clipBounds, cellBounds, rowIndex, cellState, value, "", errorText, cellStyle,
                     advancedBorderStyle, paintParts And Not DataGridViewPaintParts.ContentForeground)
        Dim area As New Rectangle(cellBounds.X + 3, cellBounds.Y + 3, cellBounds.Width - 7, cellBounds.Height - 7)
        If area.Width <= 0 OrElse area.Height <= 0 Then Return
        Dim ancho As Integer = CInt(area.Width * Fraccion(value))
        Using fondo As New SolidBrush(Color.Gainsboro), barra As New SolidBrush(Color.MediumSeaGreen), borde As New Pen(Color.Gray)
            graphics.FillRectangle(fondo, area)
            If ancho > 0 Then graphics.FillRectangle(barra, area.X, area.Y, ancho, area.Height)
            graphics.DrawRectangle(borde, area)
        End Using
        TextRenderer.DrawText(graphics, Convert.ToString(formattedValue), cellStyle.Font, area, Color.Black,
                              TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
    End Sub
End Class

''' <summary>A drop-down column whose cells show the list's text for the stored value and store the
''' value of the text chosen (the list is a table Valor/Texto, see AgregarDetalleColumnasTipoComboBox).</summary>
Public Class CCLColumnaLista
    Inherits DataGridViewComboBoxColumn

    Public Sub New()
        CellTemplate = New CCLCeldaLista()
    End Sub
End Class

Public Class CCLCeldaLista
    Inherits DataGridViewComboBoxCell

    Private Function Lista() As DataTable
        If OwningColumn Is Nothing Then Return Nothing
        Return TryCast(CType(OwningColumn, DataGridViewComboBoxColumn).DataSource, DataTable)
    End Function

    Protected Overrides Function GetFormattedValue(value As Object, rowIndex As Integer, ByRef cellStyle As DataGridViewCellStyle,
                                                   valueTypeConverter As TypeConverter, formattedValueTypeConverter As TypeConverter,
                                                   context As DataGridViewDataErrorContexts) As Object
        Dim tabla As DataTable = Lista()
        If tabla Is Nothing OrElse value Is Nothing OrElse IsDBNull(value) Then Return ""
        For Each fila As DataRow In tabla.Rows
            If fila("Valor").Equals(value) Then Return Convert.ToString(fila("Texto"))
        Next
        Return ""
    End Function

    Public Overrides Function ParseFormattedValue(formattedValue As Object, cellStyle As DataGridViewCellStyle,
                                                  formattedValueTypeConverter As TypeConverter, valueTypeConverter As TypeConverter) As Object
        Dim tabla As DataTable = Lista()
        If tabla IsNot Nothing Then
            Dim texto As String = Convert.ToString(formattedValue)
            For Each fila As DataRow In tabla.Rows
                If String.Equals(Convert.ToString(fila("Texto")), texto) Then Return fila("Valor")
            Next
            If String.IsNullOrEmpty(texto) Then Return DBNull.Value
        End If
        Return MyBase.ParseFormattedValue(formattedValue, cellStyle, formattedValueTypeConverter, valueTypeConverter)
    End Function
End Class
