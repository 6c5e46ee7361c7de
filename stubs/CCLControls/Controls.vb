' Stand-in for the CCLControls.Controls enums of the maker's grid control library (CCLControls),
' which can't be had. Every member name below is one that a form of PRIVEREL passes to
' CCLDatagridControl.AgregarColumnas; the forms use different words for the same thing, so the
' grid groups them (see CCLDatagridControl.Columnas.vb).
Namespace Controls

    ''' <summary>Kind of cell of a column (AgregarColumnas, 5th argument).</summary>
    Public Enum TipoCampoDataGridView
        ' Text cells
        Texto = 0
        TextBox = 1
        TextBoxCCL = 2
        CCLTextBox = 3
        Normal = 4
        ColumnaDeTexto = 5
        CampoDeTextoSinFormato = 6
        sololectura = 7
        ' Progress bar cells (the value is a fraction, 0.25 = 25 %)
        ProgressBar = 20
        Progreso = 21
        Barra = 22
        ' Drop-down list cells (list given by AgregarDetalleColumnasTipoComboBox)
        combobox = 30
    End Enum

    ''' <summary>Direction of the first sort on a column's header (AgregarColumnas, 9th argument).
    ''' The first column of a grid also gives its sort while the user has chosen none.</summary>
    Public Enum TipoOrden
        ' No preferred direction: ascending
        Ninguno = 0
        Sin_Ordenamiento = 1
        Normal = 2
        Ordenar = 3
        ' Ascending
        Asc = 10
        xAsc = 11
        Ascendente = 12
        ' Descending
        Desc = 20
        xDES = 21
        Descendente = 22
        Ordenamiento_Desc = 23
    End Enum

    ''' <summary>Font of a column's cells (AgregarColumnas, 13th argument).</summary>
    Public Enum TipoDeLetra
        Normal = 0
        xNormal = 1
        Pequeña = 2
    End Enum

    ''' <summary>Three-valued flag of a column (AgregarColumnas, 21st argument); kept with the
    ''' column.</summary>
    Public Enum CCLBoolean
        Vacio = 0
        Si = 1
        Falso = 2
        [False] = 3
    End Enum

End Namespace
