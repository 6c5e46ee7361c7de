' Stand-in for CCLDatagridControl of the maker's grid control library (CCLControls), which can't
' be had: the columns. AgregarColumnas declares a column with up to 25 positional values;
' ModificarColumna changes a column made from the data; AgregarDetalleColumnasTipoComboBox gives a
' drop-down column its list.
Partial Public Class CCLDatagridControl

    ''' <summary>A column as the form declared it (the 25 values of AgregarColumnas).</summary>
    Friend Class ColumnaCCL
        Public Nombre As String
        Public Titulo As String
        Public SoloLectura As Boolean
        Public Tipo As Type
        Public TipoCampo As Global.CCLControls.Controls.TipoCampoDataGridView
        Public Visible As Boolean
        Public Ordenable As Boolean
        Public Orden As Global.CCLControls.Controls.TipoOrden
        Public Ancho As Integer
        Public Letra As Global.CCLControls.Controls.TipoDeLetra
        Public Formato As String
        ''' <summary>The values at positions 6, 10, 11, 14 to 18 and 20 to 25, kept with the column
        ''' as given; nothing in PRIVEREL depends on them.</summary>
        Public OtrosValores As Object()

        Public ReadOnly Property PrimeroDescendente As Boolean
            Get
                Select Case Orden
                    Case Global.CCLControls.Controls.TipoOrden.Desc, Global.CCLControls.Controls.TipoOrden.xDES, Global.CCLControls.Controls.TipoOrden.Descendente,
                         Global.CCLControls.Controls.TipoOrden.Ordenamiento_Desc
                        Return True
                    Case Else
                        Return False
                End Select
            End Get
        End Property

        Public ReadOnly Property EsProgreso As Boolean
            Get
                Select Case TipoCampo
                    Case Global.CCLControls.Controls.TipoCampoDataGridView.ProgressBar, Global.CCLControls.Controls.TipoCampoDataGridView.Progreso,
                         Global.CCLControls.Controls.TipoCampoDataGridView.Barra
                        Return True
                    Case Else
                        Return False
                End Select
            End Get
        End Property
    End Class

    Private ReadOnly _columnas As New List(Of ColumnaCCL)

    Private Shared Function EsNumerico(t As Type) As Boolean
        If t Is Nothing Then Return False
        t = If(Nullable.GetUnderlyingType(t), t)
        Select Case Type.GetTypeCode(t)
            Case TypeCode.Byte, TypeCode.SByte, TypeCode.Int16, TypeCode.UInt16, TypeCode.Int32, TypeCode.UInt32,
                 TypeCode.Int64, TypeCode.UInt64, TypeCode.Single, TypeCode.Double, TypeCode.Decimal
                Return Not t.IsEnum
            Case Else
                Return False
        End Select
    End Function

    ''' <summary>Declares column Nombre (the data field it shows). Positions: 1 field, 2 header,
    ''' 3 read-only when editing in the grid, 4 type (the field's values are converted to it),
    ''' 5 kind of cell (text, progress bar, drop-down), 7 visible, 8 sortable by its header,
    ''' 9 direction of its first sort (the first declared column also gives the grid's sort while
    ''' the user has chosen none), 12 width, 13 font, 19 display format ("dd/MM/yyyy", "N2").
    ''' Declaring a name again changes nothing, so a form may run its LoadColumnas twice.</summary>
    Public Sub AgregarColumnas(Nombre As String, Titulo As String, SoloLectura As Boolean, Tipo As Type,
                               TipoCampo As Global.CCLControls.Controls.TipoCampoDataGridView, Valor6 As Boolean, Visible As Boolean,
                               Ordenable As Boolean,
                               Optional Orden As Global.CCLControls.Controls.TipoOrden = Global.CCLControls.Controls.TipoOrden.Ninguno,
                               Optional Valor10 As Boolean = True, Optional Valor11 As Boolean = True,
                               Optional Ancho As Integer = 100,
                               Optional Letra As Global.CCLControls.Controls.TipoDeLetra = Global.CCLControls.Controls.TipoDeLetra.Normal,
                               Optional Valor14 As Integer = 0, Optional Valor15 As Boolean = False,
                               Optional Valor16 As Boolean = False, Optional Valor17 As String = "",
                               Optional Valor18 As String = "", Optional Formato As String = "",
                               Optional Valor20 As Boolean = False,
                               Optional Valor21 As Global.CCLControls.Controls.CCLBoolean = Global.CCLControls.Controls.CCLBoolean.Vacio,
                               Optional Valor22 As String = "", Optional Valor23 As Boolean = False,
                               Optional Valor24 As Boolean = False, Optional Valor25 As Object = Nothing)
        If _columnas.Exists(Function(c) String.Equals(c.Nombre, Nombre, StringComparison.OrdinalIgnoreCase)) Then Return

        Dim def As New ColumnaCCL With {
            .Nombre = Nombre, .Titulo = Titulo, .SoloLectura = SoloLectura, .Tipo = Tipo, .TipoCampo = TipoCampo,
            .Visible = Visible, .Ordenable = Ordenable, .Orden = Orden, .Ancho = Ancho, .Letra = Letra,
            .Formato = Formato,
            .OtrosValores = New Object() {Valor6, Valor10, Valor11, Valor14, Valor15, Valor16, Valor17, Valor18,
                                          Valor20, Valor21, Valor22, Valor23, Valor24, Valor25}}
        _columnas.Add(def)

        Dim col As DataGridViewColumn
        If def.EsProgreso Then
            col = New CCLColumnaProgreso()
        ElseIf TipoCampo = Global.CCLControls.Controls.TipoCampoDataGridView.combobox Then
            col = New CCLColumnaLista() With {.DisplayStyle = DataGridViewComboBoxDisplayStyle.DropDownButton}
        Else
            col = New DataGridViewTextBoxColumn()
        End If
        col.Name = Nombre
        col.DataPropertyName = Nombre
        col.HeaderText = Titulo
        col.Visible = Visible
        col.Width = If(Ancho > 0, Ancho, 100)
        col.SortMode = If(Ordenable, DataGridViewColumnSortMode.Programmatic, DataGridViewColumnSortMode.NotSortable)
        col.Tag = def
        If Tipo IsNot Nothing AndAlso TypeOf col Is DataGridViewTextBoxColumn Then col.ValueType = If(Nullable.GetUnderlyingType(Tipo), Tipo)
        If Not String.IsNullOrEmpty(Formato) Then col.DefaultCellStyle.Format = Formato
        If EsNumerico(Tipo) AndAlso Not def.EsProgreso Then col.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        If Letra = Global.CCLControls.Controls.TipoDeLetra.Pequeña Then
            col.DefaultCellStyle.Font = New Font(_grilla.Font.FontFamily, Math.Max(6.0F, _grilla.Font.Size - 1.5F))
        End If

        ' A column made earlier from the data for this field gives way to the declared one, which
        ' goes in front of the columns made from the data, after the declared ones.
        Dim previa As DataGridViewColumn = _grilla.ColumnsCCL(Nombre)
        If previa IsNot Nothing Then _grilla.Columns.Remove(previa)
        Dim posicion As Integer = 0
        For Each existente As DataGridViewColumn In _grilla.Columns
            If existente.Tag IsNot Nothing Then posicion = Math.Max(posicion, existente.Index + 1)
        Next
        _grilla.Columns.Insert(posicion, col)
        AplicarSoloLectura()
    End Sub

    ''' <summary>Gives header Titulo to column Nombre (if the grid has it).</summary>
    Public Sub ModificarColumna(Nombre As String, Titulo As String)
        Dim col As DataGridViewColumn = _grilla.ColumnsCCL(Nombre)
        If col Is Nothing Then Return
        If Titulo IsNot Nothing Then col.HeaderText = Titulo
    End Sub

    ''' <summary>Shows or hides column Nombre (if the grid has it); Titulo, when given, becomes its
    ''' header; Tipo, when given, its value type (numbers are aligned right).</summary>
    Public Sub ModificarColumna(Nombre As String, Visible As Boolean, Optional Titulo As String = Nothing,
                                Optional Tipo As Type = Nothing)
        Dim col As DataGridViewColumn = _grilla.ColumnsCCL(Nombre)
        If col Is Nothing Then Return
        col.Visible = Visible
        If Titulo IsNot Nothing Then col.HeaderText = Titulo
        If Tipo IsNot Nothing Then
            col.ValueType = Tipo
            If EsNumerico(Tipo) Then col.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        End If
    End Sub

    ''' <summary>Gives the drop-down column Columna its list: the items' ValueMember is stored in the
    ''' row, their DisplayMember shown.</summary>
    Public Sub AgregarDetalleColumnasTipoComboBox(Of T)(Lista As List(Of T), Columna As String, ValueMember As String,
                                                       DisplayMember As String)
        Dim col As CCLColumnaLista = TryCast(_grilla.ColumnsCCL(Columna), CCLColumnaLista)
        If col Is Nothing Then Throw New ArgumentException("La columna '" & Columna & "' no es de tipo lista.", "Columna")
        Dim propValor = TypeDescriptor.GetProperties(GetType(T)).Find(ValueMember, True)
        Dim propTexto = TypeDescriptor.GetProperties(GetType(T)).Find(DisplayMember, True)
        If propValor Is Nothing OrElse propTexto Is Nothing Then
            Throw New ArgumentException("El tipo " & GetType(T).Name & " no tiene " & ValueMember & " o " & DisplayMember & ".")
        End If
        ' The values take the column's declared type, so they match the converted row values.
        Dim def As ColumnaCCL = TryCast(col.Tag, ColumnaCCL)
        Dim tipo As Type = If(def IsNot Nothing AndAlso def.Tipo IsNot Nothing, def.Tipo, TipoDeColumna(propValor.PropertyType))
        Dim tabla As New DataTable("Lista")
        tabla.Columns.Add("Valor", tipo)
        tabla.Columns.Add("Texto", GetType(String))
        If Lista IsNot Nothing Then
            For Each elemento As T In Lista
                tabla.Rows.Add(Convertir(propValor.GetValue(elemento), tipo), Convert.ToString(propTexto.GetValue(elemento)))
            Next
        End If
        col.DataSource = tabla
        col.ValueMember = "Valor"
        col.DisplayMember = "Texto"
    End Sub

    ''' <summary>Read-only state and colours of the columns: the whole grid with SinEdicion, the columns
    ''' declared read-only, progress bars and every column not declared by the form.</summary>
    Private Sub AplicarSoloLectura()
        If _grilla Is Nothing Then Return
        For Each col As DataGridViewColumn In _grilla.Columns
            Dim def As ColumnaCCL = TryCast(col.Tag, ColumnaCCL)
            Dim soloLectura As Boolean = _tipoEdicion = TipoEdicion.SinEdicion OrElse def Is Nothing OrElse
                                         def.SoloLectura OrElse def.EsProgreso
            col.ReadOnly = soloLectura
            Dim fondo As Color = If(soloLectura, _colorSoloLectura, _colorEdicion)
            col.DefaultCellStyle.BackColor = If(fondo.A = 255, fondo, Color.Empty)
        Next
    End Sub

End Class
