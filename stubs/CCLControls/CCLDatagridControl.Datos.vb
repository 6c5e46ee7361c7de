' Stand-in for CCLDatagridControl of the maker's grid control library (CCLControls), which can't
' be had: the rows. DataSource hands a page (a list or a table) to a BackgroundWorker that turns it
' into the grid's table; once bound, CCLBackgroundWorkerRunWorkerCompleted is raised. Here too are
' the pager (start record, page size), the sort, the selection and the edit events.
Partial Public Class CCLDatagridControl

#Region "Loading"

    ''' <summary>Every load gets a number; a load that ends after a newer one started is dropped.</summary>
    Private _cargaActual As Integer

    ''' <summary>Shows a page of objects: one column per readable property of T of a simple type.
    ''' Total is the number of rows of the whole query (CantidadTotalFilasEstimadas).</summary>
    Public Sub DataSource(Of T)(Lista As List(Of T), Total As Long)
        Dim definiciones As ColumnaCCL() = _columnas.ToArray()
        Dim copia As T() = If(Lista Is Nothing, New T() {}, Lista.ToArray())
        IniciarCarga(Function() TablaDeLista(copia, definiciones), Total)
    End Sub

    ''' <summary>Shows a page of rows; Total is the number of rows of the whole query.</summary>
    Public Sub DataSource(Tabla As DataTable, Total As Long)
        Dim definiciones As ColumnaCCL() = _columnas.ToArray()
        IniciarCarga(Function() TablaDeTabla(Tabla, definiciones), Total)
    End Sub

    Private Sub IniciarCarga(crear As Func(Of DatagridControlDataSet.DatosDataTable), total As Long)
        CantidadTotalFilasEstimadas = total
        _cargaActual += 1
        Dim numero As Integer = _cargaActual
        Dim trabajador As New BackgroundWorker()
        AddHandler trabajador.DoWork, Sub(s, e) e.Result = crear()
        AddHandler trabajador.RunWorkerCompleted, Sub(s, e) CargaTerminada(numero, s, e)
        trabajador.RunWorkerAsync()
    End Sub

    Private Sub CargaTerminada(numero As Integer, sender As Object, e As RunWorkerCompletedEventArgs)
        CType(sender, BackgroundWorker).Dispose()
        If IsDisposed OrElse numero <> _cargaActual Then Return
        If e.Error IsNot Nothing Then
            CCLUtilidades.ShowError(e.Error)
        Else
            Enlazar(CType(e.Result, DatagridControlDataSet.DatosDataTable))
        End If
        RaiseEvent CCLBackgroundWorkerRunWorkerCompleted(sender, e)
    End Sub

    ''' <summary>Column type for a property type: the type itself, Nothing for types that are not
    ''' plain values (navigation properties, collections).</summary>
    Private Shared Function TipoDeColumna(t As Type) As Type
        t = If(Nullable.GetUnderlyingType(t), t)
        If t.IsPrimitive OrElse t.IsEnum OrElse t Is GetType(String) OrElse t Is GetType(Decimal) OrElse
           t Is GetType(Date) OrElse t Is GetType(TimeSpan) OrElse t Is GetType(Guid) OrElse
           t Is GetType(DateTimeOffset) OrElse t Is GetType(Byte()) Then
            Return t
        End If
        Return Nothing
    End Function

    Private Shared Function TablaDeLista(Of T)(lista As T(), definiciones As ColumnaCCL()) As DatagridControlDataSet.DatosDataTable
        Dim tabla As New DatagridControlDataSet.DatosDataTable()
        Dim propiedades As New List(Of Reflection.PropertyInfo)
        For Each p As Reflection.PropertyInfo In GetType(T).GetProperties(Reflection.BindingFlags.Public Or Reflection.BindingFlags.Instance)
            If Not p.CanRead OrElse p.GetIndexParameters().Length > 0 Then Continue For
            Dim tipo As Type = TipoDeColumna(p.PropertyType)
            If tipo Is Nothing OrElse tabla.Columns.Contains(p.Name) Then Continue For
            tabla.Columns.Add(p.Name, tipo)
            propiedades.Add(p)
        Next
        tabla.BeginLoadData()
        For Each elemento As T In lista
            Dim valores(propiedades.Count - 1) As Object
            For i As Integer = 0 To propiedades.Count - 1
                Dim v As Object = If(elemento Is Nothing, Nothing, propiedades(i).GetValue(elemento, Nothing))
                valores(i) = If(v, DBNull.Value)
            Next
            tabla.Rows.Add(valores)
        Next
        tabla.EndLoadData()
        AplicarTipos(tabla, definiciones)
        tabla.AcceptChanges()
        Return tabla
    End Function

    Private Shared Function TablaDeTabla(origen As DataTable, definiciones As ColumnaCCL()) As DatagridControlDataSet.DatosDataTable
        Dim tabla As New DatagridControlDataSet.DatosDataTable()
        If origen IsNot Nothing Then
            For Each c As DataColumn In origen.Columns
                tabla.Columns.Add(c.ColumnName, c.DataType)
            Next
            tabla.BeginLoadData()
            For Each fila As DataRow In origen.Rows
                If fila.RowState <> DataRowState.Deleted Then tabla.Rows.Add(fila.ItemArray)
            Next
            tabla.EndLoadData()
        End If
        AplicarTipos(tabla, definiciones)
        tabla.AcceptChanges()
        Return tabla
    End Function

    ''' <summary>The fields of declared columns take the declared type when every value converts.</summary>
    Private Shared Sub AplicarTipos(tabla As DataTable, definiciones As ColumnaCCL())
        For Each def As ColumnaCCL In definiciones
            If def.Tipo Is Nothing OrElse Not tabla.Columns.Contains(def.Nombre) Then Continue For
            Dim tipo As Type = If(Nullable.GetUnderlyingType(def.Tipo), def.Tipo)
            Dim actual As DataColumn = tabla.Columns(def.Nombre)
            If actual.DataType Is tipo OrElse tipo Is GetType(Object) Then Continue For
            Dim valores(tabla.Rows.Count - 1) As Object
            Try
                For i As Integer = 0 To tabla.Rows.Count - 1
                    valores(i) = Convertir(tabla.Rows(i)(actual), tipo)
                Next
            Catch ex As Exception When TypeOf ex Is FormatException OrElse TypeOf ex Is InvalidCastException OrElse TypeOf ex Is OverflowException
                Continue For
            End Try
            Dim nombre As String = actual.ColumnName
            Dim posicion As Integer = actual.Ordinal
            Dim nueva As DataColumn = tabla.Columns.Add(nombre & "#" & tabla.Columns.Count, tipo)
            For i As Integer = 0 To tabla.Rows.Count - 1
                tabla.Rows(i)(nueva) = valores(i)
            Next
            tabla.Columns.Remove(actual)
            nueva.ColumnName = nombre
            nueva.SetOrdinal(posicion)
        Next
    End Sub

    Friend Shared Function Convertir(valor As Object, tipo As Type) As Object
        If valor Is Nothing OrElse IsDBNull(valor) Then Return DBNull.Value
        If tipo Is Nothing OrElse tipo.IsInstanceOfType(valor) Then Return valor
        If tipo Is GetType(String) Then Return Convert.ToString(valor)
        If tipo.IsEnum Then Return [Enum].ToObject(tipo, valor)
        Return Convert.ChangeType(valor, tipo, Globalization.CultureInfo.CurrentCulture)
    End Function

    ''' <summary>Puts the loaded table under the grid, making columns for fields the form did not
    ''' declare (shown when it declared none, hidden otherwise).</summary>
    Private Sub Enlazar(nueva As DatagridControlDataSet.DatosDataTable)
        _grilla.Cargando = True
        Try
            If _grilla.IsCurrentCellInEditMode Then _grilla.CancelEdit()
            _ultimaCeldaModificada = Nothing
            ' A reload of the same page keeps the user on the same cell.
            Dim mismaPagina As Boolean = _inicio = _inicioEnlazado
            Dim filaAntes As Integer = If(_grilla.CurrentCell Is Nothing, -1, _grilla.CurrentCell.RowIndex)
            Dim columnaAntes As Integer = If(_grilla.CurrentCell Is Nothing, -1, _grilla.CurrentCell.ColumnIndex)
            Dim primeraAntes As Integer = _grilla.FirstDisplayedScrollingRowIndex
            _inicioEnlazado = _inicio
            _grilla.DataSource = Nothing
            _datos.ReemplazarDatos(nueva)

            If CCLReInicializarColumnasAlRefrescar Then
                For i As Integer = _grilla.Columns.Count - 1 To 0 Step -1
                    If _grilla.Columns(i).Tag Is Nothing Then _grilla.Columns.RemoveAt(i)
                Next
            End If
            Dim mostrar As Boolean = _columnas.Count = 0
            For Each dc As DataColumn In nueva.Columns
                Dim existente As DataGridViewColumn = _grilla.ColumnsCCL(dc.ColumnName)
                If existente IsNot Nothing Then
                    If TypeOf existente Is DataGridViewTextBoxColumn Then existente.ValueType = dc.DataType
                    Continue For
                End If
                Dim col As DataGridViewColumn
                If dc.DataType Is GetType(Boolean) Then
                    col = New DataGridViewCheckBoxColumn()
                Else
                    col = New DataGridViewTextBoxColumn()
                    If EsNumerico(dc.DataType) Then col.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                End If
                col.Name = dc.ColumnName
                col.DataPropertyName = dc.ColumnName
                col.ValueType = dc.DataType
                col.HeaderText = dc.ColumnName
                col.Visible = mostrar
                col.SortMode = DataGridViewColumnSortMode.Programmatic
                _grilla.Columns.Add(col)
            Next

            _grilla.DataSource = New DataView(nueva)
            AplicarVista()
            AplicarSoloLectura()
            MostrarGlifo()
            If mismaPagina AndAlso filaAntes >= 0 AndAlso filaAntes < _grilla.Rows.Count AndAlso columnaAntes >= 0 AndAlso
               columnaAntes < _grilla.Columns.Count AndAlso _grilla.Columns(columnaAntes).Visible Then
                _grilla.CurrentCell = _grilla.Rows(filaAntes).Cells(columnaAntes)
                If primeraAntes >= 0 AndAlso primeraAntes < _grilla.Rows.Count AndAlso _grilla.IsHandleCreated Then
                    _grilla.FirstDisplayedScrollingRowIndex = primeraAntes
                End If
            End If
        Finally
            _grilla.Cargando = False
        End Try
        ActualizarPaginador()
    End Sub

    ''' <summary>Row filter, and the sort of a grid that holds all its rows.</summary>
    Private Sub AplicarVista()
        If _grilla Is Nothing Then Return
        Dim vista As DataView = TryCast(_grilla.DataSource, DataView)
        If vista Is Nothing Then Return
        vista.RowFilter = If(_filtro, "")
        If Not Paginado() AndAlso Not String.IsNullOrEmpty(_ordenColumna) AndAlso vista.Table.Columns.Contains(_ordenColumna) Then
            vista.Sort = "[" & _ordenColumna & "]" & If(_ordenDescendente, " DESC", " ASC")
        Else
            vista.Sort = ""
        End If
    End Sub

#End Region

#Region "Paging and sorting"

    Private _inicio As Long
    Private _inicioEnlazado As Long = -1
    Private _ordenColumna As String
    Private _ordenDescendente As Boolean

    Private ReadOnly _lblTamano As New ToolStripLabel("No. Registros:")
    Private ReadOnly _cmbTamano As New ToolStripComboBox() With {.Name = "CCLTamanoPagina", .DropDownStyle = ComboBoxStyle.DropDownList, .AutoSize = False, .Width = 70}
    Private ReadOnly _btnActualizar As New ToolStripButton("Actualizar") With {.Name = "CCLActualizar"}
    Private ReadOnly _btnPrimero As New ToolStripButton("|<") With {.Name = "CCLPrimero", .ToolTipText = "Primera página"}
    Private ReadOnly _btnAnterior As New ToolStripButton("<") With {.Name = "CCLAnterior", .ToolTipText = "Página anterior"}
    Private ReadOnly _txtPosicion As New ToolStripTextBox() With {.Name = "CCLPosicion", .ReadOnly = True, .AutoSize = False, .Width = 120}
    Private ReadOnly _lblTotal As New ToolStripLabel() With {.Name = "CCLTotal"}
    Private ReadOnly _btnSiguiente As New ToolStripButton(">") With {.Name = "CCLSiguiente", .ToolTipText = "Página siguiente"}
    Private ReadOnly _btnUltimo As New ToolStripButton(">|") With {.Name = "CCLUltimo", .ToolTipText = "Última página"}

    Private Sub CrearPaginador()
        _cmbTamano.Items.AddRange(New Object() {"50", "100", "Todos"})
        _cmbTamano.SelectedIndex = 0
        _paginador.Items.AddRange(New ToolStripItem() {_lblTamano, _cmbTamano, _btnActualizar, New ToolStripSeparator(),
                                  _btnPrimero, _btnAnterior, _txtPosicion, _lblTotal, _btnSiguiente, _btnUltimo})
        AddHandler _cmbTamano.SelectedIndexChanged, Sub(s, e) IrA(0)
        AddHandler _btnActualizar.Click, Sub(s, e) RaiseEvent CCLConsultarDatos(Me)
        AddHandler _btnPrimero.Click, Sub(s, e) IrA(0)
        AddHandler _btnAnterior.Click, Sub(s, e) IrA(Math.Max(0, _inicio - CCLPaginacionCantidadRegistros))
        AddHandler _btnSiguiente.Click,
            Sub(s, e)
                If _inicio + CCLPaginacionCantidadRegistros < CantidadTotalFilasEstimadas Then IrA(_inicio + CCLPaginacionCantidadRegistros)
            End Sub
        AddHandler _btnUltimo.Click,
            Sub(s, e)
                Dim tamano As Long = CCLPaginacionCantidadRegistros
                IrA(Math.Max(0L, ((CantidadTotalFilasEstimadas - 1) \ tamano) * tamano))
            End Sub
    End Sub

    Private Sub IrA(inicio As Long)
        _inicio = inicio
        RaiseEvent CCLConsultarDatos(Me)
    End Sub

    ''' <summary>False for the modes that hold every row at once.</summary>
    Private Function Paginado() As Boolean
        Return _modo <> TipoDeAccesoADatos.SinPaginacion AndAlso _modo <> TipoDeAccesoADatos.SoloLecturaOfflineOnline
    End Function

    ''' <summary>The first record of the page to load; Initialize = True goes back to the first page.</summary>
    Public Function CCLPaginacionRegistroInicial(Initialize As Boolean) As Long
        If Initialize OrElse Not Paginado() Then _inicio = 0
        Return _inicio
    End Function

    ''' <summary>The page size chosen in the pager (50, 100, or Todos = all).</summary>
    Public ReadOnly Property CCLPaginacionCantidadRegistros As Integer
        Get
            If Not Paginado() Then Return Integer.MaxValue
            Dim tamano As Integer
            If Integer.TryParse(_cmbTamano.Text, tamano) AndAlso tamano > 0 Then Return tamano
            If _cmbTamano.SelectedIndex = 2 Then Return Integer.MaxValue
            Return 50
        End Get
    End Property

    ''' <summary>The sort to load with, "FIELD ASC" or "FIELD DESC": the one the user chose on a
    ''' header; else PorDefecto; else CCLOrdenamientoColumna; else the first declared column;
    ''' else Nothing.</summary>
    Public Function CCLOrdenamiento(Optional PorDefecto As String = Nothing) As String
        If Not String.IsNullOrEmpty(_ordenColumna) Then Return _ordenColumna & If(_ordenDescendente, " DESC", " ASC")
        If Not String.IsNullOrWhiteSpace(PorDefecto) Then Return PorDefecto
        If Not String.IsNullOrWhiteSpace(CCLOrdenamientoColumna) Then Return CCLOrdenamientoColumna
        If _columnas.Count > 0 Then Return _columnas(0).Nombre & If(_columnas(0).PrimeroDescendente, " DESC", " ASC")
        Return Nothing
    End Function

    Private Sub Grilla_ColumnHeaderMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs)
        If e.Button <> MouseButtons.Left OrElse e.ColumnIndex < 0 Then Return
        Dim col As DataGridViewColumn = _grilla.Columns(e.ColumnIndex)
        If col.SortMode = DataGridViewColumnSortMode.NotSortable Then Return
        Dim campo As String = If(String.IsNullOrEmpty(col.DataPropertyName), col.Name, col.DataPropertyName)
        If String.Equals(campo, _ordenColumna, StringComparison.OrdinalIgnoreCase) Then
            _ordenDescendente = Not _ordenDescendente
        Else
            Dim def As ColumnaCCL = TryCast(col.Tag, ColumnaCCL)
            _ordenColumna = campo
            _ordenDescendente = def IsNot Nothing AndAlso def.PrimeroDescendente
        End If
        MostrarGlifo()
        If Paginado() Then
            IrA(0)
        Else
            AplicarVista()
        End If
    End Sub

    Private Sub MostrarGlifo()
        For Each col As DataGridViewColumn In _grilla.Columns
            If col.SortMode = DataGridViewColumnSortMode.NotSortable Then Continue For
            Dim campo As String = If(String.IsNullOrEmpty(col.DataPropertyName), col.Name, col.DataPropertyName)
            If String.Equals(campo, _ordenColumna, StringComparison.OrdinalIgnoreCase) Then
                col.HeaderCell.SortGlyphDirection = If(_ordenDescendente, SortOrder.Descending, SortOrder.Ascending)
            Else
                col.HeaderCell.SortGlyphDirection = SortOrder.None
            End If
        Next
    End Sub

    Private Sub ActualizarPaginador()
        If _paginador Is Nothing Then Return
        Dim conPaginas As Boolean = Paginado()
        For Each item As ToolStripItem In New ToolStripItem() {_lblTamano, _cmbTamano, _btnPrimero, _btnAnterior, _txtPosicion, _btnSiguiente, _btnUltimo}
            item.Visible = conPaginas
        Next
        Dim filas As Integer = _datos.Datos.Rows.Count
        Dim total As Long = CantidadTotalFilasEstimadas
        If conPaginas Then
            Dim todos As Boolean = CCLPaginacionCantidadRegistros = Integer.MaxValue
            _txtPosicion.Text = If(filas = 0, "0 al 0", (_inicio + 1).ToString() & " al " & (_inicio + filas).ToString())
            _lblTotal.Text = "de " & total.ToString()
            _btnPrimero.Enabled = _inicio > 0 AndAlso Not todos
            _btnAnterior.Enabled = _inicio > 0
            _btnSiguiente.Enabled = _inicio + filas < total
            _btnUltimo.Enabled = _inicio + filas < total AndAlso Not todos
        Else
            _lblTotal.Text = filas.ToString() & " registros"
        End If
        _lblTotal.BackColor = If(_colorFondoTotales.A = 255, _colorFondoTotales, Color.Empty)
        _lblTotal.ForeColor = If(_colorLetraTotales.A = 255, _colorLetraTotales, Color.Empty)
    End Sub

#End Region

#Region "Selection and editing"

    Private Function FilaDe(indice As Integer) As DataRow
        If indice < 0 OrElse indice >= _grilla.Rows.Count Then Return Nothing
        Dim vista As DataRowView = TryCast(_grilla.Rows(indice).DataBoundItem, DataRowView)
        Return If(vista Is Nothing, Nothing, vista.Row)
    End Function

    ''' <summary>The selected rows (in the grid's order), as a table with the grid's fields.</summary>
    Public ReadOnly Property CCLDatosSeleccionados As DatagridControlDataSet.DatosDataTable
        Get
            Dim tabla As DatagridControlDataSet.DatosDataTable = CType(_datos.Datos.Clone(), DatagridControlDataSet.DatosDataTable)
            Dim indices As New SortedSet(Of Integer)
            For Each fila As DataGridViewRow In _grilla.SelectedRows
                indices.Add(fila.Index)
            Next
            For Each celda As DataGridViewCell In _grilla.SelectedCells
                indices.Add(celda.RowIndex)
            Next
            For Each i As Integer In indices
                Dim fila As DataRow = FilaDe(i)
                If fila IsNot Nothing Then tabla.ImportRow(fila)
            Next
            Return tabla
        End Get
    End Property

    Private _editando As Boolean
    Private _ultimaCeldaModificada As DataGridViewCellEventArgs

    Private Sub Grilla_CellBeginEdit(sender As Object, e As DataGridViewCellCancelEventArgs)
        _editando = True
    End Sub

    Private Sub Grilla_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs)
        _editando = False
    End Sub

    Private Sub Grilla_CellValidating(sender As Object, e As DataGridViewCellValidatingEventArgs)
        If _grilla.Cargando OrElse e.RowIndex < 0 OrElse Not _grilla.IsCurrentCellInEditMode Then Return
        RaiseEvent CCLValidarCelda(FilaDe(e.RowIndex), _grilla, e)
    End Sub

    ''' <summary>An edited value reached the row: the form checks and saves it (CCLCeldaModificada);
    ''' a rejection is shown on the cell.</summary>
    Private Sub Grilla_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs)
        If Not _editando OrElse _grilla.Cargando OrElse e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Return
        Dim fila As DataRow = FilaDe(e.RowIndex)
        If fila Is Nothing Then Return
        Dim col As DataGridViewColumn = _grilla.Columns(e.ColumnIndex)
        Dim campo As String = If(String.IsNullOrEmpty(col.DataPropertyName), col.Name, col.DataPropertyName)
        Dim conError As Boolean = False
        Dim mensaje As String = ""
        ConfimandoCambios = True
        Try
            RaiseEvent CCLCeldaModificada(fila, _grilla, e, fila.RowState, campo, _modo, conError, mensaje)
        Finally
            ConfimandoCambios = False
        End Try
        CeldaConError = conError
        MensajeError = If(mensaje, "")
        If e.RowIndex < _grilla.Rows.Count AndAlso e.ColumnIndex < _grilla.Columns.Count Then
            _grilla.Rows(e.RowIndex).Cells(e.ColumnIndex).ErrorText = If(conError, MensajeError, "")
        End If
        _ultimaCeldaModificada = e
    End Sub

    ''' <summary>Moving to another row after an edit raises CCLFilaModificada with that edit's cell.</summary>
    Private Sub Grilla_CurrentCellChanged(sender As Object, e As EventArgs)
        Dim celda As DataGridViewCellEventArgs = _ultimaCeldaModificada
        If celda Is Nothing OrElse _grilla.Cargando Then Return
        If _grilla.CurrentCell IsNot Nothing AndAlso _grilla.CurrentCell.RowIndex = celda.RowIndex Then Return
        _ultimaCeldaModificada = Nothing
        ConfimandoCambios = True
        Try
            RaiseEvent CCLFilaModificada(FilaDe(celda.RowIndex), _grilla, celda)
        Finally
            ConfimandoCambios = False
        End Try
    End Sub

    ''' <summary>A typed value that does not fit the field is refused with a message; display-only
    ''' mismatches (a value missing from a drop-down list) are left blank.</summary>
    Private Sub Grilla_DataError(sender As Object, e As DataGridViewDataErrorEventArgs)
        e.ThrowException = False
        If (e.Context And (DataGridViewDataErrorContexts.Commit Or DataGridViewDataErrorContexts.Parsing)) <> 0 AndAlso _editando Then
            CCLUtilidades.ShowError("Valor no válido: " & If(e.Exception IsNot Nothing, e.Exception.Message, ""))
            e.Cancel = True
        End If
    End Sub

#End Region

End Class
